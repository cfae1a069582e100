' Works out two figures from the database: a customer's outstanding receivable balance, and the
' cost of goods for issuing a quantity of one item by using up the oldest open stock layers first.
' Both functions build their SQL text in the shared sSQL variable and overwrite whatever it held.
' They read through GetDataSet, and ProsesHPP_T2 writes through ExecuteSQL. GetPiutang only reads,
' but ProsesHPP_T2 changes the SISA_T2 remainders of the layers it uses, so each call changes what
' the next call will find. Both functions return 0 when an exception is caught.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports System.Text.RegularExpressions

Module ModuleProject
#Region "PIUTANG"
    ''' <summary>
    ''' Returns the customer's balance as opening balance plus debits minus credits minus discounts,
    ''' summed over every document tied to PELANGGAN. For example, an opening balance of 1,000,000,
    ''' a sale of 500,000 and a payment of 300,000 with a 20,000 discount give 1,180,000.
    ''' </summary>
    Public Function GetPiutang(ByVal PELANGGAN As String) As Double
        Try
            ' Backslashes and single quotes are doubled because the code is pasted into every
            ' quoted WHERE A.PELANGGAN='...' literal below.
            PELANGGAN = Replace(Replace(PELANGGAN, "\", "\\"), "'", "''")
            ' The outer IFNULL turns an empty inner result into 0 instead of NULL, so the query
            ' always returns exactly one AKHIR row.
            sSQL = "SELECT IFNULL(SUM(T3.AWAL+T3.DEBET-T3.KREDIT-T3.DISC),0) AS AKHIR FROM(" & vbCrLf

            ' T2 collapses T1 rows into one row per document (branch, document number, reference,
            ' dates, customer, name), summing each of the four amount columns.
            sSQL += "SELECT T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,SUM(T2.AWAL) AS AWAL,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT) AS KREDIT,SUM(T2.DISC) AS DISC FROM (" & vbCrLf

            ' Every branch of the union below must give the same twelve columns in the same order,
            ' with amounts placed as AWAL, DEBET, KREDIT or DISC. The sign in the outer sum then
            ' adds or subtracts each one.
            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.PELANGGAN AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC FROM (" & vbCrLf

            ' Each branch uses DISTINCT, so rows that match in every selected column collapse to
            ' one within that branch. UNION ALL still keeps matching rows that come from different
            ' branches.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM TPIUTANGDAGANGAWAL A WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments against an opening-balance invoice become credits plus discounts. The inner
            ' join to TPENERIMAANA drops payment lines whose voucher has no header.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Sales invoices add their NETTO value as a debit.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TJUALA A WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TJUALA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            '--TAMBAHAN 6-2-2022
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURJUALA A WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Credit-note lines against a sales return add C.DK back as a debit, offsetting the
            ' credit the return itself created above.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            '----REFUNDJUAL
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf 'MASIH BISA PIUTANG
            ' Refund lines are summed per refund note before the union, so each note enters as a
            ' single credit row. Its JTGL is simply the note date.
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Credit notes issued against a refund note are matched on NO_FAKTUR = NO_NOTA and add
            ' C.DK as a debit.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Exchange-for-return documents add NETTO as a debit, and payments against them are
            ' credited like sales payments.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TGANTIRETURA A WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TGANTIRETURA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Point-of-sale invoices with STATUS 'BAYAR' count only their unpaid part,
            ' TOTAL_HARGA-TOTAL_BAYAR, as a debit. They have no branch or reference, so those
            ' columns are blank.
            sSQL += "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,(TOTAL_HARGA-TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOSA A WHERE A.PELANGGAN='" & PELANGGAN & "'  AND A.STATUS='BAYAR' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPOSA A INNER JOIN TPENERIMAANB C ON A.INV=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "'  AND A.STATUS='BAYAR' " & vbCrLf

            ' Service-note deductions and service-return documents are included only when sVersi
            ' is Fashion or customFashion. Other versions leave these tables out of the balance.
            If sVersi = eVersi.Fashion Or sVersi = eVersi.customFashion Then 'FASHION
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A WHERE A.PELANGGAN='" & PELANGGAN & "'  " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "'  " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf

                '---PENGEMBALIAN NOTA SERVICE
                sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,(A.NETTO) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPENGEMBALIANSERVICEA A WHERE A.PELANGGAN='" & PELANGGAN & "'  " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & PELANGGAN & "'  " & vbCrLf

            End If

            ' This closes T1, the union of all the per-document movement rows.
            sSQL += ") T1 " & vbCrLf

            sSQL += ") T2 " & vbCrLf
            ' Grouping by NAMA as well is harmless because NAMA comes from the customer code and
            ' is the same for every row of one customer.
            sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA" & vbCrLf

            ' This closes T2. The outer SELECT then adds up all documents into the single AKHIR
            ' value.
            sSQL += ") T3 " & vbCrLf
            Dim DS As New DataSet
            ' The table name "HUTANG" passed here must match the name looked up on the next two
            ' lines.
            DS = GetDataSet("HUTANG", sSQL)
            ' If no row comes back, the function reaches its end without a Return, and Visual
            ' Basic gives the Double default of 0.
            If DS.Tables("HUTANG").Rows.Count > 0 Then
                ' The Object value is converted implicitly to Double. The IFNULL in the SQL keeps
                ' it from being DBNull.
                Return DS.Tables("HUTANG").Rows(0).Item("AKHIR")
            End If
        Catch ex As Exception
            ' A failed query and a customer with no balance both give the caller 0.
            Return 0
        End Try
    End Function
#End Region
#Region "PROSES_HPP"
    ''' <summary>
    ''' Gives the total cost, not the unit cost, of issuing QTY units of item sKLP/sKODE. Layers are
    ''' used in date order: each full layer is added at its own price, and the part of the last
    ''' layer that is needed is added at that layer's price.
    ''' </summary>
    Public Function ProsesHPP_T2(ByVal QTY As Double, ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            ' Both key values are escaped the same way as in GetPiutang before being placed inside
            ' the quoted KLP and KODE literals.
            sKLP = Replace(Replace(sKLP, "\", "\\"), "'", "''")
            sKODE = Replace(Replace(sKODE, "\", "\\"), "'", "''")
            ' In a UNION, the column names come from the first SELECT. So the unnamed price
            ' expression in the return-receipt branch still lands in HARGA.
            sSQL = "SELECT T1.NO_FAKTUR,T1.JFORM,T1.RECNUM,IFNULL(T1.INPOS,'') AS INPOS,T1.SISA,T1.HARGA FROM(" & vbCrLf
            ' Only layers with a nonzero SISA_T2 remainder are listed. Opening stock is priced at
            ' HARGA less its per-unit share of NILAI_DISC.
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,'1' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf   '--STOK AWAL
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase unit cost is HARGA minus the per-unit NILAI_DISC and HDISC, plus the
            ' per-unit HONGKOS and HLAIN2, plus PPN percent of HARGA. For example, HARGA 10,000,
            ' NILAI_DISC 2,000, HDISC 1,000, HONGKOS 500, QTY 10, PPN 11 and HLAIN2 0 give
            ' 10,000-200-100+50+1,100 = 10,850. If any part is NULL, the whole price becomes 0.
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,'2' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)-(B.HDISC/B.QTY)+(B.HONGKOS/B.QTY)+((A.PPN/100)*B.HARGA)+(B.HLAIN2/B.QTY),0) AS HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf  '--PEMBELIAN TUNAI/KREDIT
            ' Adjustments in, return receipts, exchange additions and sales returns become cost
            ' layers only when the HPP_PENJUALAN setting in MSYSTEM is "1". Otherwise only opening
            ' stock and purchases are used.
            If GetFieldValue("MSYSTEM", "", "HPP_PENJUALAN", "").ToString = "1" Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,'3' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,B.HARGA FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf '--PENYESUAIAN MASUK
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,'4' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)-(B.HDISC/B.QTY)+(B.HONGKOS/B.QTY)+((A.PPN/100)*B.HARGA)+(B.HLAIN2/B.QTY),0) FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf '--TERIMA RETUR 
                sSQL += "UNION ALL" & vbCrLf
                ' Only exchange lines with TIPE_BARANG 'M' count as incoming stock.
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,'5' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf 'TAMBAHAN BARANG 
                sSQL += "UNION ALL" & vbCrLf
                ' A sales return goes back into stock at its recorded HPP per unit rather than at
                ' a selling price.
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,'6' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,B.HPP/B.QTY AS HARGA FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf
            End If
            sSQL += ") T1" & vbCrLf
            ' Ordering by date and then INPOS puts the oldest layers first, which is what makes
            ' the loop below use stock first-in, first-out.
            sSQL += "ORDER BY T1.TGL,T1.INPOS" & vbCrLf
            Dim dsHPP As New DataSet
            dsHPP = GetDataSet("HPP", sSQL)
            Dim TT_SISA As Double = 0
            Dim SUB_TOT_T2 As Double = 0
            ' SUB_QTY is the quantity still to be costed. It shrinks as whole layers are used up.
            Dim SUB_QTY As Double = QTY
            If dsHPP.Tables("HPP").Rows.Count > 0 Then
                For N As Integer = 0 To dsHPP.Tables("HPP").Rows.Count - 1
                    TT_SISA = dsHPP.Tables("HPP").Rows(N).Item("SISA")
                    ' A strictly larger layer ends the walk. When SISA equals SUB_QTY, the layer
                    ' is used up in the Else branch, and the next layer (if any) then costs 0 more
                    ' and has 0 subtracted before the loop exits.
                    If TT_SISA > SUB_QTY Then
                        ' For example, with QTY 15 and layers of 10 at 10,000 and 8 at 12,000, the
                        ' first layer adds 100,000 and zeroes it, and here the second adds 5 ×
                        ' 12,000, giving a 160,000 total and leaving 3 in that layer.
                        SUB_TOT_T2 += SUB_QTY * dsHPP.Tables("HPP").Rows(N).Item("HARGA")
                        Select Case dsHPP.Tables("HPP").Rows(N).Item("JFORM").ToString
                            Case "1"
                                'STOK AWAL -  UPDATE TPERSEDIAANAWALB SET SISA_T2=IFNULL(SISA_T2,0)-QTY
                                sSQL = "UPDATE TPERSEDIAANAWALB SET SISA_T2=IFNULL(SISA_T2,0)-" & SUB_QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ' InvariantCulture keeps the decimal point as "." in the SQL text
                                ' whatever the machine's locale is, so 2.5 is not written as
                                ' "2,5".
                                ExecuteSQL(sSQL)
                            Case "2"
                                'PEMBELIAN TUNAI - KREDIT  - UPDATE TBELIB SET SISA_T2=IFNULL(SISA_T2,0)-QTY
                                sSQL = "UPDATE TBELIB SET SISA_T2=IFNULL(SISA_T2,0)-" & SUB_QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "3"
                                'PENYESUAIAN MASUK (MASUK)  -  UPDATE TADJUSTMENTSTOCKB SET SISA_T2=IFNULL(SISA_T2,0)-QTY
                                sSQL = "UPDATE TADJUSTMENTSTOCKB SET SISA_T2=IFNULL(SISA_T2,0)-" & SUB_QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "4"
                                'TERIMA RETUR   -  UPDATE TTERIMARETURB SET SISA_T2=IFNULL(SISA_T2,0)-QTY
                                sSQL = "UPDATE TTERIMARETURB SET SISA_T2=IFNULL(SISA_T2,0)-" & SUB_QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "5"
                                'TAMBAHAN BARANG - UPDATE TTUKARTAMBAHB SET SISA_T2=IFNULL(SISA_T2,0)-QTY
                                sSQL = "UPDATE TTUKARTAMBAHB SET SISA_T2=IFNULL(SISA_T2,0)-" & SUB_QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "6"
                                'RETUR PENJUALAN - UPDATE TRETURJUALB SET SISA_T2=IFNULL(SISA_T2,0)-QTY
                                sSQL = "UPDATE TRETURJUALB SET SISA_T2=IFNULL(SISA_T2,0)-" & SUB_QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                        End Select
                        ' Stopping here leaves all later layers untouched.
                        Exit For
                    Else
                        ' Any row with a negative SISA_T2 also passes the <>0 filter and comes
                        ' here, which raises SUB_QTY and lowers the running total.
                        SUB_QTY -= TT_SISA
                        SUB_TOT_T2 += TT_SISA * dsHPP.Tables("HPP").Rows(N).Item("HARGA")
                        Select Case dsHPP.Tables("HPP").Rows(N).Item("JFORM").ToString
                            Case "1"
                                'STOK AWAL
                                sSQL = "UPDATE TPERSEDIAANAWALB SET SISA_T2=0 WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "2"
                                'PEMBELIAN TUNAI - KREDIT
                                sSQL = "UPDATE TBELIB SET SISA_T2=0 WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "3"
                                'PENYESUAIAN MASUK (MASUK)
                                sSQL = "UPDATE TADJUSTMENTSTOCKB SET SISA_T2=0 WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "4"
                                'TERIMA RETUR
                                sSQL = "UPDATE TTERIMARETURB SET SISA_T2=0 WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "5"
                                'TAMBAHAN BARANG
                                sSQL = "UPDATE TTUKARTAMBAHB SET SISA_T2=0 WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "6"
                                'RETUR PENJUALAN
                                sSQL = "UPDATE TRETURJUALB SET SISA_T2=0 WHERE RECNUM='" & dsHPP.Tables("HPP").Rows(N).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                        End Select
                    End If
                Next
            End If
            ' If the layers run out before QTY is covered, the loop ends and only the quantity
            ' that was actually found is costed.
            Return SUB_TOT_T2
        Catch ex As Exception
            ' Any UPDATE statements already run before an exception stay applied, yet the caller
            ' receives 0.
            Return 0
        End Try
    End Function
#End Region
End Module
