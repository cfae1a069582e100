' Builds the rows of the detailed customer receivables report in the LPIUTANGDETIL table. A SELECT
' gathers invoice, receipt and optional item rows from the sales or general subquery, filtered by
' customer range, invoice range and transaction or due date. A loop then walks the rows in invoice
' and voucher order, carrying a running balance that each voucher's discounts and payment reduce,
' and inserts one report row per fetched row while a progress form advances. A final UPDATE flags
' invoices whose receipts cover their amount as LUNAS 'Y'. NumInv formats each number for the SQL
' text.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Math

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient


Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the fetch, the per-row inserts and the settlement update in that order, so the update
    ''' only sees rows the loop has just written. Any exception closes the progress form and shows
    ''' its message. Rows inserted before the failure stay in the table.
    ''' </summary>
    Private Sub createTempTable_OLD(ByVal bPast As Boolean)
        Try
            ' The same sSQL string is reused for the fetch, every INSERT and the final UPDATE, so
            ' each stage starts by assigning it afresh.
            sSQL = "SELECT T1.JTRANS,S.NAMA AS SORT1,T1.CABANG,T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF AS REF,T1.PELANGGAN,CONCAT(S.NAMA,' - ',S.KONTAK) AS NAMA_PELANGGAN,T1.QTY,T1.AWAL,T1.SALDO,T1.TGL_BAYAR," + vbCrLf
            ' When cboPerincian is at index 1 the item columns BRG to JUMLAH are left out, giving
            ' one row per receipt instead of per item.
            sSQL += "T1.TIPE_BAYAR,IFNULL(T.NAMA,'') AS BAYAR_VIA,T1.RETUR,T1.REFUND,T1.POT_HARGA,T1.BAYAR,IFNULL(T1.DISC1,0) AS DISC1,IFNULL(T1.DISC2,0) AS DISC2,IFNULL(T1.DISC3,0) AS DISC3,IFNULL(T1.DISC4,0) AS DISC4,IFNULL(T1.DISC5,0) AS DISC5,T1.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",T1.NAMA AS BRG,T1.GD,T1.QTY2,T1.SATUAN,T1.HARGA,T1.DISC,T1.JUMLAH") & " FROM(" & vbCrLf
            ' Index 1 of cboTransaksi takes rows from sQueryJual, and every other index takes them
            ' from sQuery. Both must yield the columns named above, since the outer SELECT reads
            ' them by name.
            If cboTransaksi.SelectedIndex = 1 Then
                sSQL += sQueryJual()
            Else
                sSQL += sQuery()
            End If
            sSQL += ") T1" + vbCrLf
            sSQL += "INNER JOIN MPelanggan S ON S.KODE=T1.PELANGGAN " + vbCrLf
            sSQL += "LEFT JOIN MTipeBayar T ON T.KODE=T1.TIPE_BAYAR " + vbCrLf
            ' An empty "to" customer box makes 'ZZZ' the upper bound, so the range runs from the
            ' "from" code to the end of the code list.
            If txtSupp_s.Text = "" Then
                sSQL += "WHERE T1.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" + vbCrLf
            Else
                sSQL += "WHERE T1.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" + vbCrLf
            End If
            ' The invoice range follows the same rule, with 'ZZZ' closing the range when the "to"
            ' invoice box is empty.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" + vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" + vbCrLf
            End If
            ' cboKriteria chooses the date column: index 0 filters on the transaction date TGL and
            ' index 1 on the due date JTGL. Any other index applies no date filter.
            If cboKriteria.SelectedIndex = 0 Then
                sSQL += " AND DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " + vbCrLf
            End If
            If cboKriteria.SelectedIndex = 1 Then
                sSQL += " AND DATE(T1.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " + vbCrLf
            End If
            ' The loop below depends on this order. A change of NO_FAKTUR starts a new invoice and
            ' a change of VOUCHER starts a new receipt, so rows that belong together must be
            ' adjacent.
            sSQL += "ORDER BY T1.NO_FAKTUR,T1.VOUCHER" + vbCrLf


            Dim OleDbDA11 As New DataSet
            ' GetDataSet is given the table name LPIUTANGDETIL, and every later read uses
            ' Tables("LPIUTANGDETIL").
            OleDbDA11 = GetDataSet("LPIUTANGDETIL", sSQL)


            ' sFaktur and sVoucher hold the invoice and voucher of the previous row. Both start
            ' empty, so the first row always takes the new-invoice branch.
            Dim sFaktur As String = ""
            Dim sVoucher As String = ""

            Dim awal As Double = 0
            Dim bayar As Double = 0
            Dim disc1 As Double = 0
            Dim disc2 As Double = 0
            Dim disc3 As Double = 0
            Dim disc4 As Double = 0
            Dim disc5 As Double = 0
            Dim pot As Double = 0
            Dim akhir As Double = 0
            ' Bfr is written as TOTAL_FAKTUR and is non-zero only on an invoice's first row. Akr
            ' is the running balance after every voucher seen so far for the current invoice.
            Dim Bfr As Double = 0
            Dim Akr As Double = 0


            ' qtyawal becomes the QTY written for the row. It holds the fetched QTY on the first
            ' row and on later rows of the first voucher, and 0 once a second voucher has
            ' appeared.
            Dim qtyawal As Double = 0

            ' bPotAwal turns True once a second voucher of the same invoice has been reached. From
            ' then on, later rows stop copying QTY.
            Dim bPotAwal As Boolean = False

            ' The bar counts one step per fetched row. Its maximum is set only when there are rows
            ' to walk.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()

            If OleDbDA11.Tables("LPIUTANGDETIL").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = OleDbDA11.Tables("LPIUTANGDETIL").Rows.Count

                For vRow As Integer = 0 To OleDbDA11.Tables("LPIUTANGDETIL").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' Starts a new invoice. SALDO becomes the opening balance and the first
                    ' voucher's discounts and payment come off it at once. Example: SALDO 500,000
                    ' with BAYAR 200,000 gives TOTAL_FAKTUR 500,000 and SISA 300,000.
                    If sFaktur <> OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("NO_FAKTUR").ToString Then
                        awal = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("SALDO")
                        disc1 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC1")
                        disc2 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC2")
                        disc3 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC3")
                        disc4 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC4")
                        disc5 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC5")
                        bayar = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("BAYAR")

                        pot = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("POT_HARGA")

                        qtyawal = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("QTY")

                        Bfr = awal
                        Akr = awal - (disc1 + disc2 + disc3 + disc4 + disc5 + bayar)

                        akhir = Akr
                        bPotAwal = False
                    Else
                        ' A row that continues the same invoice never repeats the invoice total or
                        ' the opening quantity.
                        Bfr = 0
                        qtyawal = 0
                        ' A new voucher within the same invoice is a further receipt, and its
                        ' discounts and payment come off the balance the previous voucher left.
                        ' Example: SALDO 1,000,000, first voucher DISC1 10,000 and BAYAR 400,000
                        ' gives SISA 590,000. A second voucher paying 590,000 then shows SALDO
                        ' 590,000 and SISA 0. This needs the rows of one voucher to be next to
                        ' each other, so the ORDER BY sorts by voucher within each invoice.
                        If sVoucher <> OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("VOUCHER").ToString Then
                            disc1 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC1")
                            disc2 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC2")
                            disc3 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC3")
                            disc4 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC4")
                            disc5 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC5")
                            bayar = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("BAYAR")

                            pot = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("POT_HARGA")

                            awal = Akr
                            Akr = Akr - (disc1 + disc2 + disc3 + disc4 + disc5 + bayar)
                            akhir = Akr

                            bPotAwal = True
                        Else
                            If sFaktur <> OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("NO_FAKTUR").ToString Then
                                disc1 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC1")
                                disc2 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC2")
                                disc3 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC3")
                                disc4 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC4")
                                disc5 = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC5")
                                bayar = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("BAYAR")

                                pot = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("POT_HARGA")

                                awal = Akr
                                Akr = Akr - (disc1 + disc2 + disc3 + disc4 + disc5 + bayar)
                                akhir = Akr

                                bPotAwal = True
                            Else
                                ' Another row of the same voucher, such as a further item line,
                                ' carries no amounts. This way the voucher's money is counted only
                                ' once. Continuing the example, a second item row under the first
                                ' voucher writes SALDO 0, BAYAR 0 and SISA 0, but still copies its
                                ' QTY while bPotAwal is False.
                                disc1 = 0
                                disc2 = 0
                                disc3 = 0
                                disc4 = 0
                                disc5 = 0
                                bayar = 0

                                pot = 0

                                awal = 0
                                akhir = 0

                                If bPotAwal = False Then
                                    qtyawal = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("QTY")
                                End If
                            End If
                        End If

                    End If
                    Dim bNotaServicePelanggan As Boolean = False
                    If OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("JTRANS").ToString = "POTONG NOTA SERVICE PELANGGAN" Then bNotaServicePelanggan = True
                    ' Builds one INSERT per fetched row. The column list gains the item columns,
                    ' including an empty NAMA_GD, under the same cboPerincian test as the SELECT.
                    sSQL = "INSERT INTO LPIUTANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NAMA_PELANGGAN,QTY,AWAL,SALDO,"
                    sSQL += "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR,LUNAS" & IIf(cboPerincian.SelectedIndex = 1, "", ",BRG,GD,NAMA_GD,QTY2,SATUAN,HARGA,DISC,JUMLAH") & ") VALUES ("
                    ' SORT1 is the customer name and SORT2 is the month and year of TGL. The month
                    ' name follows the current culture.
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("SORT1").ToString) & "','" & Format(CDate(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("TGL").ToString), "MMMM yyyy") & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("CABANG").ToString) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("NO_FAKTUR").ToString) & "',"
                    sSQL += "'" & Format(CDate(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL += "'" & Format(CDate(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("JTGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("REF").ToString) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("PELANGGAN").ToString) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("NAMA_PELANGGAN").ToString) & "',"
                    sSQL += NumInv(qtyawal) & ","
                    ' AWAL, RETUR and REFUND each receive the row's balance only when JTRANS names
                    ' that kind of transaction, and 0 otherwise. SALDO always receives it, so the
                    ' report can total each kind separately.
                    sSQL += "" & IIf(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("JTRANS").ToString <> "AWAL", "0", NumInv(awal)) & ","
                    sSQL += NumInv(awal) & ","
                    sSQL += "'" & Format(CDate(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("TGL_BAYAR").ToString), "yyyy/MM/dd") & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("TIPE_BAYAR").ToString) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("BAYAR_VIA").ToString) & "',"
                    sSQL += "" & IIf(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("JTRANS").ToString <> "RETUR", "0", NumInv(awal)) & ","
                    sSQL += "" & IIf(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("JTRANS").ToString <> "REFUND", "0", NumInv(awal)) & ","
                    sSQL += "" & NumInv(pot) & ","
                    sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("VOUCHER").ToString) & "',"
                    ' BAYAR and SISA come from the running figures. SISA is the balance after this
                    ' voucher, or 0 on rows that only repeat a voucher.
                    sSQL += "" & NumInv(bayar) & ","
                    sSQL += "" & NumInv(akhir) & ","
                    sSQL += "" & NumInv(disc1) & ","
                    sSQL += "" & NumInv(disc2) & ","
                    sSQL += "" & NumInv(disc3) & ","
                    sSQL += "" & NumInv(disc4) & ","
                    ' TOTAL_FAKTUR takes Bfr, which is filled only on the invoice's first row.
                    ' Every row starts as LUNAS 'N' until the UPDATE below.
                    sSQL += "" & NumInv(disc5) & "," & NumInv(Bfr) & ",'N'"

                    ' Item values are appended only at index 0. NumInv takes the fetched objects
                    ' through implicit conversion to Double, so a NULL in these columns raises an
                    ' error that the Catch handles.
                    If cboPerincian.SelectedIndex = 0 Then
                        sSQL += ",'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("BRG").ToString) & "',"
                        sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("GD").ToString) & "','',"
                        sSQL += "" & NumInv(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("QTY2")) & ","
                        sSQL += "'" & MySqlHelper.EscapeString(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("SATUAN").ToString) & "',"
                        sSQL += "" & NumInv(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("HARGA")) & ","
                        sSQL += "" & NumInv(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC")) & ","
                        sSQL += "" & NumInv(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("JUMLAH")) & ""
                    End If

                    sSQL += ")"

                    awal -= CDbl(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC1")) + CDbl(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC2")) + CDbl(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC3")) + CDbl(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC4")) + CDbl(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("DISC5")) + CDbl(OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("BAYAR"))
                    ExecuteSQL(sSQL)

                    ' Records this row's invoice and voucher, which the next iteration compares
                    ' against to detect a boundary.
                    sFaktur = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("NO_FAKTUR").ToString
                    sVoucher = OleDbDA11.Tables("LPIUTANGDETIL").Rows(vRow)("VOUCHER").ToString
                Next
            End If
            ' Closes the progress form before the settlement update, which runs as a single
            ' statement.
            frmProgress.Close()

            ' The date filter repeats the report's TGL or JTGL choice against each source table
            ' aliased Z. It stays empty when neither criterion is chosen, and then every invoice
            ' is checked.
            Dim sDate As String = ""
            If cboKriteria.SelectedIndex = 0 Then
                sDate = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " + vbCrLf
            End If
            If cboKriteria.SelectedIndex = 1 Then
                sDate = " WHERE DATE(Z.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " + vbCrLf
            End If
            ' An invoice counts as settled when all receipts against it in TPenerimaanB, payments
            ' plus discounts, reach its amount. The amount is SALDO for opening balances, NETTO
            ' for sales, returns and replacements, and the summed (HARGA_LAMA-HARGA)*QTY for refund
            ' notes. Example: SALDO 1,000,000 with BAYAR 700,000 + 250,000 and DISC 50,000 gives
            ' 1,000,000 >= 1,000,000, so LUNAS becomes 'Y'. The date filter limits which invoices
            ' are checked, not which receipts count.
            sSQL = "UPDATE LPIUTANGDETIL SET LUNAS='Y' WHERE NO_FAKTUR IN (" + vbCrLf
            sSQL += "SELECT TT1.NO_FAKTUR FROM(" + vbCrLf
            ' sDate is placed before GROUP BY, so it acts as the WHERE of the joined rows, ahead
            ' of the grouping.
            sSQL += "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TPiutangDagangAwal Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sDate + vbCrLf
            sSQL += "GROUP BY Z.NO_FAKTUR,Z.SALDO" + vbCrLf
            sSQL += ") TT1 " + vbCrLf
            sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " + vbCrLf
            sSQL += "UNION ALL" + vbCrLf
            sSQL += "SELECT TT1.NO_FAKTUR FROM(" + vbCrLf
            sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TJualA Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sDate + vbCrLf
            sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" + vbCrLf
            sSQL += ") TT1 " + vbCrLf
            sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " + vbCrLf
            sSQL += "UNION ALL" + vbCrLf
            sSQL += "SELECT TT1.NO_FAKTUR FROM(" + vbCrLf
            sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TReturJualA Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sDate + vbCrLf
            sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" + vbCrLf
            sSQL += ") TT1 " + vbCrLf
            sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " + vbCrLf
            sSQL += "UNION ALL" + vbCrLf
            sSQL += "SELECT TT1.NO_NOTA FROM(" + vbCrLf
            ' Refund notes have no stored total, so it is built here by summing
            ' (HARGA_LAMA-HARGA)*QTY per NO_NOTA. Example: HARGA_LAMA 60,000, HARGA 50,000 and QTY
            ' 3 give 30,000. This branch has no date filter, so every refund note is checked.
            sSQL += "SELECT Z.NO_NOTA,Z.SALDO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM (SELECT NO_NOTA,IFNULL(SUM((HARGA_LAMA-HARGA)*QTY),0) AS SALDO FROM TRefundJualB GROUP BY NO_NOTA) Z LEFT JOIN TPenerimaanB Y ON Z.NO_NOTA=Y.NO_FAKTUR " + vbCrLf
            sSQL += "GROUP BY Z.NO_NOTA,Z.SALDO" + vbCrLf
            sSQL += ") TT1 " + vbCrLf
            sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " + vbCrLf
            sSQL += "UNION ALL" + vbCrLf
            sSQL += "SELECT TT1.NO_FAKTUR FROM(" + vbCrLf
            sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TGantiReturA Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sDate + vbCrLf
            sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" + vbCrLf
            sSQL += ") TT1 " + vbCrLf
            sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " + vbCrLf
            sSQL += ")" + vbCrLf

            ' Only LPIUTANGDETIL rows whose NO_FAKTUR appears in one of the five settled lists
            ' change to 'Y'. All others keep the 'N' set by the inserts.
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' Closes the progress form even when the failure happens after the loop, so it never
            ' stays open behind the message box.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Formats with the invariant culture so the decimal separator is always a period, whatever the
    ''' machine's regional settings. Example: 1234.5 becomes "1234.5" rather than "1234,5", which
    ''' SQL would read as two values.
    ''' </summary>
    Private Function NumInv(ByVal d As Double) As String
        Return d.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
