' Builds a detailed supplier-payables report into the LHUTANGDAGANGDETIL table. One SELECT wraps
' the rows from sQuery or sQueryBeli, joins supplier and payment-type names, and filters by the
' supplier, invoice and date ranges on the form. Rows come back ordered by invoice and voucher. A
' single loop carries running balances from row to row and inserts one report row for each source
' row. A final UPDATE sets LUNAS to 'Y' for invoices whose payments plus discounts reach the
' amount owed. SqlStr and SqlNum format every value spliced into the SQL text.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapHutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Routines"
    ''' <summary>
    ''' Reads the filters straight from the form controls and reuses the shared sSQL string for each
    ''' statement. Any exception closes the progress form and shows the message, and rows inserted
    ''' before the failure remain in the table.
    ''' </summary>
    Private Sub createTempTable(ByVal bPast As Boolean)
        Try

            ' With cboPerincian at index 1 the item columns (BRG, GD, QTY2, SATUAN, HARGA, DISC,
            ' JUMLAH) are left out. The INSERT below makes the same choice, so the two must stay
            ' in step.
            sSQL = "SELECT T1.JTRANS,S.NAMA AS SORT1,T1.CABANG,T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF AS REF,T1.SUPP,S.NAMA + ' - ' + S.KONTAK AS SUPPLIER,T1.QTY,T1.AWAL,T1.SALDO,T1.TGL_BAYAR," & vbCrLf
            sSQL &= "T1.TIPE_BAYAR,IFNULL(T.NAMA,'') AS BAYAR_VIA,T1.RETUR,T1.REFUND,T1.POT_HARGA,T1.BAYAR,IFNULL(T1.DISC1,0) AS DISC1,IFNULL(T1.DISC2,0) AS DISC2,IFNULL(T1.DISC3,0) AS DISC3,IFNULL(T1.DISC4,0) AS DISC4,IFNULL(T1.DISC5,0) AS DISC5,T1.VOUCHER" & _
                        IIf(cboPerincian.SelectedIndex = 1, "", ",T1.NAMA AS BRG,T1.GD,T1.QTY2,T1.SATUAN,T1.HARGA,T1.DISC,T1.JUMLAH") & " FROM(" & vbCrLf

            ' Whichever inner query is chosen, it must supply every T1 column referenced in the
            ' outer SELECT, such as JTRANS, SALDO, VOUCHER and the DISC1 to DISC5 columns.
            If cboTransaksi.SelectedIndex = 1 Then
                sSQL &= sQueryBeli()
            Else
                sSQL &= sQuery()
            End If
            sSQL &= ") T1" & vbCrLf
            ' The INNER JOIN drops rows whose SUPP has no MSupplier match. The LEFT JOIN keeps
            ' rows without a payment type, and IFNULL then gives BAYAR_VIA as ''.
            sSQL &= "INNER JOIN MSupplier S ON S.KODE=T1.SUPP " & vbCrLf
            sSQL &= "LEFT JOIN MTipeBayar T ON T.KODE=T1.TIPE_BAYAR " & vbCrLf
            ' An empty end field makes the text literal 'ZZZ' the upper bound. An empty start
            ' field gives '' as the lower bound.
            If txtSupp_s.Text = "" Then
                sSQL &= "WHERE T1.SUPP BETWEEN '" & SqlStr(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "WHERE T1.SUPP BETWEEN '" & SqlStr(txtSupp_d.Text) & "' AND '" & SqlStr(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtFaktur_s.Text = "" Then
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' Index 0 filters on TGL and index 1 on JTGL; any other index adds no date filter.
            ' DATE() drops the time part, so the whole end day is included.
            If cboKriteria.SelectedIndex = 0 Then sSQL &= " AND DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If cboKriteria.SelectedIndex = 1 Then sSQL &= " AND DATE(T1.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' The loop detects a new invoice or voucher only by comparing each row with the
            ' previous one. Rows of one invoice, and of one voucher within it, must therefore be
            ' adjacent.
            sSQL &= "ORDER BY T1.NO_FAKTUR,T1.VOUCHER" & vbCrLf

            Dim x As New DataSet
            x = GetDataSet("LHUTANGDAGANGDETIL", sSQL)

            ' sLama and sVoucher hold the previous row's invoice and voucher. dSisa is the running
            ' remaining balance of the current invoice. bAwal records whether a voucher change has
            ' already occurred within that invoice.
            Dim sLama As String = ""
            Dim sVoucher As String = ""
            Dim dSisaLama As Double = 0
            Dim dTotalFaktur As Double = 0
            Dim dDisc1 As Double = 0
            Dim dDisc2 As Double = 0
            Dim dDisc3 As Double = 0
            Dim dDisc4 As Double = 0
            Dim dDisc5 As Double = 0
            Dim dBayar As Double = 0
            Dim dPot As Double = 0
            Dim dSisa As Double = 0
            Dim dSisaVoucher As Double = 0
            Dim dQty As Double = 0
            Dim bAwal As Boolean = False
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            If x.Tables("LHUTANGDAGANGDETIL").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = x.Tables("LHUTANGDAGANGDETIL").Rows.Count
                For i = 0 To x.Tables("LHUTANGDAGANGDETIL").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' First row of an invoice: SALDO is the opening amount and becomes
                    ' TOTAL_FAKTUR. Example: SALDO 1000, DISC1 50, BAYAR 300 gives dSisa 650, so
                    ' the row is written with SALDO 1000, TOTAL_FAKTUR 1000 and SISA 650.
                    If sLama <> x.Tables("LHUTANGDAGANGDETIL").Rows(i)("NO_FAKTUR").ToString Then
                        dSisaLama = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("SALDO"))
                        dDisc1 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC1"))
                        dDisc2 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC2"))
                        dDisc3 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC3"))
                        dDisc4 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC4"))
                        dDisc5 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC5"))
                        dBayar = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("BAYAR"))
                        dPot = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("POT_HARGA"))
                        dQty = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("QTY"))
                        dTotalFaktur = dSisaLama
                        dSisa = dSisaLama - (dDisc1 + dDisc2 + dDisc3 + dDisc4 + dDisc5 + dBayar)
                        dSisaVoucher = dSisa
                        bAwal = False
                    Else
                        ' Later rows of the same invoice write TOTAL_FAKTUR and QTY as 0, so
                        ' summing those columns counts each invoice once.
                        dTotalFaktur = 0
                        dQty = 0
                        ' A new voucher within the invoice starts from the previous remaining
                        ' balance. Continuing the example, BAYAR 200 gives SALDO 650 and SISA 450.
                        If sVoucher <> x.Tables("LHUTANGDAGANGDETIL").Rows(i)("VOUCHER").ToString Then

                            dDisc1 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC1"))
                            dDisc2 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC2"))
                            dDisc3 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC3"))
                            dDisc4 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC4"))
                            dDisc5 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC5"))
                            dBayar = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("BAYAR"))
                            dPot = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("POT_HARGA"))
                            dSisaLama = dSisa
                            dSisa = dSisa - (dDisc1 + dDisc2 + dDisc3 + dDisc4 + dDisc5 + dBayar)
                            dSisaVoucher = dSisa
                            bAwal = True
                        Else
                            ' A repeated voucher without item detail is treated as another
                            ' deduction. With item detail, the repeated rows are item lines of the
                            ' same voucher, so the amounts are zeroed to avoid repeating the
                            ' payment. QTY is taken from the row only while bAwal is still False.
                            If cboPerincian.SelectedIndex = 1 Then
                                dDisc1 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC1"))
                                dDisc2 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC2"))
                                dDisc3 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC3"))
                                dDisc4 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC4"))
                                dDisc5 = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC5"))
                                dBayar = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("BAYAR"))
                                dPot = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("POT_HARGA"))
                                dSisaLama = dSisa
                                dSisa = dSisa - (dDisc1 + dDisc2 + dDisc3 + dDisc4 + dDisc5 + dBayar)
                                dSisaVoucher = dSisa
                                bAwal = True
                            Else
                                dDisc1 = 0
                                dDisc2 = 0
                                dDisc3 = 0
                                dDisc4 = 0
                                dDisc5 = 0
                                dBayar = 0
                                dPot = 0
                                dSisaLama = 0
                                dSisaVoucher = 0
                                If bAwal = False Then dQty = CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("QTY"))
                            End If
                        End If
                    End If
                    ' The column list must match the order of the VALUES built below. The item
                    ' columns are appended when cboPerincian is at index 0.
                    sSQL = "INSERT INTO LHUTANGDAGANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,QTY,AWAL,SALDO,"
                    sSQL &= "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR,LUNAS" & _
                        IIf(cboPerincian.SelectedIndex = 1, "", ",BRG,GD,NAMA_GD,QTY2,SATUAN,HARGA,DISC,JUMLAH") & ") VALUES ("
                    ' SORT2 is the transaction date as full month name and year, formatted in the
                    ' current culture.
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("SORT1").ToString) & "','" & Format(CDate(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("TGL").ToString), "MMMM yyyy") & "',"
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("CABANG").ToString) & "',"
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("NO_FAKTUR").ToString) & "',"
                    sSQL &= "'" & Format(CDate(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL &= "'" & Format(CDate(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("JTGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("REF").ToString) & "',"
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("SUPP").ToString) & "',"
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("SUPPLIER").ToString) & "',"
                    sSQL &= SqlNum(dQty) & ","
                    ' The opening amount goes into AWAL only when JTRANS is "AWAL". The next
                    ' columns do the same for "RETUR" and "REFUND", so at most one of the three is
                    ' non-zero.
                    sSQL &= SqlNum(CDbl(IIf(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("JTRANS").ToString <> "AWAL", 0, dSisaLama))) & ","
                    sSQL &= SqlNum(dSisaLama) & ","
                    sSQL &= "'" & Format(CDate(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("TGL_BAYAR").ToString), "yyyy/MM/dd") & "',"
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("TIPE_BAYAR").ToString) & "',"
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("BAYAR_VIA").ToString) & "',"
                    sSQL &= SqlNum(CDbl(IIf(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("JTRANS").ToString <> "RETUR", 0, dSisaLama))) & ","
                    sSQL &= SqlNum(CDbl(IIf(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("JTRANS").ToString <> "REFUND", 0, dSisaLama))) & ","
                    sSQL &= SqlNum(dPot) & ","
                    sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("VOUCHER").ToString) & "',"
                    sSQL &= SqlNum(dBayar) & ","
                    sSQL &= SqlNum(dSisaVoucher) & ","
                    sSQL &= SqlNum(dDisc1) & ","
                    sSQL &= SqlNum(dDisc2) & ","
                    sSQL &= SqlNum(dDisc3) & ","
                    sSQL &= SqlNum(dDisc4) & ","
                    ' Every row starts with LUNAS 'N'. The UPDATE after the loop switches settled
                    ' invoices to 'Y'.
                    sSQL &= SqlNum(dDisc5) & "," & SqlNum(dTotalFaktur) & ",'N'"
                    If cboPerincian.SelectedIndex = 0 Then
                        sSQL &= ",'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("BRG").ToString) & "',"
                        ' NAMA_GD is always written as an empty string.
                        sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("GD").ToString) & "','',"
                        sSQL &= SqlNum(CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("QTY2"))) & ","
                        sSQL &= "'" & SqlStr(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("SATUAN").ToString) & "',"
                        sSQL &= SqlNum(CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("HARGA"))) & ","
                        sSQL &= SqlNum(CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC"))) & ","
                        sSQL &= SqlNum(CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("JUMLAH"))) & ""
                    End If
                    sSQL &= ")"
                    dSisaLama -= CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC1")) + CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC2")) + CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC3")) + CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC4")) + CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("DISC5")) + CDbl(x.Tables("LHUTANGDAGANGDETIL").Rows(i)("BAYAR"))
                    ExecuteSQL(sSQL)

                    ' Both keys are remembered for the next row. The invoice-change branch does
                    ' not read sVoucher, so a voucher carried over from another invoice has no
                    ' effect.
                    sLama = x.Tables("LHUTANGDAGANGDETIL").Rows(i)("NO_FAKTUR").ToString
                    sVoucher = x.Tables("LHUTANGDAGANGDETIL").Rows(i)("VOUCHER").ToString
                Next
            End If
            frmProgress.Close()

            ' Repeats the date criterion against alias Z for the settlement check. The string
            ' stays empty when cboKriteria is neither 0 nor 1.
            Dim sWhere As String = ""
            If cboKriteria.SelectedIndex = 0 Then sWhere = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If cboKriteria.SelectedIndex = 1 Then sWhere = " WHERE DATE(Z.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf

            ' Every report row whose NO_FAKTUR appears in the union is flagged. The union draws on
            ' opening balances (compared with SALDO and also matched on SUPP), purchases, purchase
            ' returns, refunds and received returns (compared with NETTO). Example: NETTO 1000
            ' with payments 600 and 350 plus DISC 50 gives 1000 ≥ 1000, so the invoice is flagged.
            sSQL = "UPDATE LHUTANGDAGANGDETIL SET LUNAS='Y' WHERE NO_FAKTUR IN (" & vbCrLf
            sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
            sSQL &= "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM THutangDagangAwal Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR AND Z.SUPP=Y.SUPP " & sWhere & vbCrLf
            sSQL &= "GROUP BY Z.NO_FAKTUR,Z.SALDO" & vbCrLf
            sSQL &= ") TT1 " & vbCrLf
            sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
            sSQL &= "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TBeliA Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sWhere & vbCrLf
            sSQL &= "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
            sSQL &= ") TT1 " & vbCrLf
            sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
            sSQL &= "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TReturBeliA Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sWhere & vbCrLf
            sSQL &= "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
            sSQL &= ") TT1 " & vbCrLf
            sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT TT1.NO_NOTA FROM(" & vbCrLf
            ' The refund amount is the sum of (HARGA_LAMA-HARGA)*QTY over the note's lines; lines
            ' (10-8)*5 and (20-15)*2 give 20. Payments are summed per invoice before the join, and
            ' MAX then reads that single total without multiplying it by the line count. No date
            ' filter is applied here.
            sSQL &= "SELECT Z.NO_NOTA,IFNULL(SUM((Z.HARGA_LAMA-Z.HARGA)*Z.QTY),0) AS SALDO,IFNULL(MAX(Y.BAYAR),0) AS BAYAR,IFNULL(MAX(Y.DISC),0) AS DISC FROM TRefundBeliB Z LEFT JOIN (SELECT NO_FAKTUR,SUM(BAYAR) AS BAYAR,SUM(DISC) AS DISC FROM TPembayaranB GROUP BY NO_FAKTUR) Y ON Z.NO_NOTA=Y.NO_FAKTUR " & vbCrLf
            sSQL &= "GROUP BY Z.NO_NOTA" & vbCrLf
            sSQL &= ") TT1 " & vbCrLf
            sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
            sSQL &= "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TTerimaReturA Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sWhere & vbCrLf
            sSQL &= "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
            sSQL &= ") TT1 " & vbCrLf
            sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf
            sSQL &= ")" & vbCrLf
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' Closes the progress form here as well, so it does not stay open after an error.
            frmProgress.Close()
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Doubles each backslash and single quote so the value can sit inside a quoted SQL literal;
    ''' for example A'B\C becomes A''B\\C.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Formats with the invariant culture so the decimal separator is always '.', giving 1234.5
    ''' rather than 1234,5 on machines whose locale uses a comma.
    ''' </summary>
    Private Function SqlNum(ByVal dValue As Double) As String
        Return dValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region

End Class
