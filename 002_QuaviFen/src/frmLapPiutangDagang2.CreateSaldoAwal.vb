' Fills the LPIUTANGDAGANG work table with one opening-balance row per receivable document dated
' before the report start date, then applies settlements against each row. CreateSaldoAwal builds
' one long INSERT…SELECT from filter text taken from the form's controls. The SELECT is a UNION
' ALL of sales invoices plus, depending on the transaction choice and the edition, other document
' types. Separate UPDATE statements then fill KREDIT, DISC and DEBET and recompute AKHIR. Those
' UPDATEs must run after the INSERT, because they only touch rows already in the table. QueryAwal1
' has no body.
Imports BELREVEX

Partial Public Class frmLapPiutangDagang2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub QueryAwal1()

    End Sub

    ''' <summary>
    ''' AWAL holds each document's signed amount. Document types that reduce the receivable are
    ''' multiplied by -1, so one sum over AWAL gives the net balance.
    ''' </summary>
    Private Sub CreateSaldoAwal()
        Try

            ' swhere filters the inner subqueries by date, customer range and salesman. Only
            ' documents strictly before dtTgl_d are taken, which is what makes them opening
            ' balances.
            Dim swhere As String
            swhere = ""
            swhere = swhere & "WHERE DATE(A.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            ' When the end code is blank, 'ZZZ' is the upper bound. A start of 'C01' with an empty
            ' end gives BETWEEN 'C01' AND 'ZZZ'.
            If txtSupp_s.Text = "" Then
                swhere = swhere & "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                swhere = swhere & "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' The except box flips the salesman test from = to <>, so the chosen salesman's
            ' documents are excluded instead of selected.
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked = True Then
                    swhere = swhere & "AND A.SALESMAN<>'" & SqlText(txtSalesman.Text) & "'" & vbCrLf
                Else
                    swhere = swhere & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If

            ' sWhere1 has the same date and customer conditions as swhere but no salesman
            ' condition. It is used by the sources whose salesman is blank or grouped without it.
            ' The outer WHERE still applies the salesman test to TA.SALESMAN.
            Dim sWhere1 As String
            sWhere1 = ""
            sWhere1 = sWhere1 & "WHERE DATE(A.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sWhere1 = sWhere1 & "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere1 = sWhere1 & "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' sNama becomes the SORT1 column and follows the grouping picked in rgTotal. Index 2,
            ' for example, sorts by salesman name, with '' when no salesman matches. Index 5 sorts
            ' by the date as dd/mm/YYYY text.
            Dim sNama As String = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
            Select Case rgTotal.SelectedIndex
                Case 0 : sNama = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
                Case 1 : sNama = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
                Case 2 : sNama = "IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'')"
                Case 3 : sNama = "TA.NO_FAKTUR"
                Case 4 : sNama = "TA.REF"
                Case 5 : sNama = "date_format(TA.TGL,'%d/%m/%Y')"
                Case 6 : sNama = "date_format(TA.JTGL,'%d/%m/%Y')"
            End Select

            'ambil data saldo piutang dagang
            sSQL = "INSERT INTO LPIUTANGDAGANG(BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            ' UMUR is the age in days from TGL to today. An invoice dated ten days before today
            ' gets 10. SORT3 always holds the salesman name, whatever the SORT1 choice.
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.PELANGGAN,TB.NAMA,TA.AWAL,0 AS DEBET,0 AS KREDIT,TA.AWAL AS AKHIR," & sNama & " AS SORT1,'' AS SORT2,IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'') AS SORT3,TA.DISC AS DISC,DATEDIFF(DATE(NOW()),DATE(TA.TGL)) AS UMUR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            ' The inner join with TJUALB keeps only invoices that have at least one detail line.
            ' Grouping by the header columns collapses those lines back to one row per invoice, so
            ' NETTO is not multiplied by the line count.
            sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            sSQL = sSQL & swhere & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf

            ' Only index 0 of cboTransaksi adds the non-invoice sources. Any other choice leaves
            ' just sales invoices in the union.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL = sSQL & swhere & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                'retur penjualan 
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & swhere & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                'retur penjualan keluar uang
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' Returns recorded in TRETURJUALA enter negative. A return of 250 gives AWAL -250.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & swhere & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                'refund penjualan
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM" & vbCrLf
                ' Refunds have no NETTO column, so the detail TOTALs are summed per note. NO_NOTA
                ' is exposed as NO_FAKTUR so later UPDATEs can match on BUKTI.
                sSQL = sSQL & "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
                sSQL = sSQL & "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL = sSQL & sWhere1 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                'pos
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' A POS row's balance is the unpaid part. TOTAL_HARGA 500 with TOTAL_BAYAR 300
                ' gives AWAL 200. This branch has no inner date or customer filter, so only the
                ' outer WHERE restricts it.
                sSQL = sSQL & "SELECT '' AS CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPOSA A" & vbCrLf
                sSQL = sSQL & "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                'Retur Penjualan2
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC " & vbCrLf
                sSQL = sSQL & "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL & sWhere1 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                'Uang Muka
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIUANGA A" & vbCrLf
                sSQL = sSQL & sWhere1 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                ' The service return and service deduction sources are added only in the DTS and
                ' Dsitributor editions.
                Select Case sVersi
                    Case eVersi.DTS, eVersi.Dsitributor
                        'SERVICE
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,'' AS SALESMAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL = sSQL & swhere & vbCrLf
                        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL = sSQL & ") T1 " & vbCrLf

                        'POTONG NOTA SERVICE
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                        ' Service deductions use NILAI_SR, taken as negative.
                        sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,A.NILAI_SR*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL & "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL = sSQL & sWhere1 & vbCrLf
                        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                        sSQL = sSQL & ") T1 " & vbCrLf
                End Select
            End If
            ' The inner join drops any row whose customer code has no MPELANGGAN record. TB.NAMA
            ' supplies the name column.
            sSQL = sSQL & ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf

            ' The outer WHERE repeats the date and customer filters over the whole union. This is
            ' what restricts the branches that carry no inner filter, such as POS.
            sSQL = sSQL & "WHERE DATE(TA.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL = sSQL & "AND TA.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' When a salesman is entered without the except box, rows with a blank SALESMAN
            ' (refunds, POS, advances, service notes) are left out.
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND TA.SALESMAN" & If(chkKecuali.Checked, "<>", "=") & "'" & SqlText(txtSalesman.Text) & "'" & vbCrLf

            ' The invoice-number and reference ranges are applied only here, on the combined rows.
            ' A blank end again falls back to 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The reference filter is skipped entirely when the start reference is blank, even if
            ' an end reference is typed.
            If txtRef.Text <> "" Then
                sSQL = sSQL & "AND TA.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
            End If

            ' All opening rows must be inserted before the settlement UPDATEs below, because those
            ' UPDATEs only modify existing rows.
            ExecuteSQL(sSQL)

            'langsung melakukan pelunasan 
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' Straight after the insert, DEBET is still 0 on the inserted rows, so this first pass
            ' gives AKHIR = AWAL − KREDIT − DISC.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE DEBET=0"
            ExecuteSQL(sSQL)


            ' Credit-note DK amounts dated up to dtTgl_s are summed per invoice into DEBET. A row
            ' with AWAL 1000, payment 300, discount 50 and credit note 100 ends with AKHIR 750
            ' after the next statement.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)

            ' Every row is recalculated with payments, discounts and credit notes. For example,
            ' AWAL 1000, DEBET 200 and KREDIT 0 give AKHIR 1200.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC"
            ExecuteSQL(sSQL)


        Catch ex As Exception
            ' Any failure in building or running the statements is shown as a message box and not
            ' rethrown, so the caller continues normally.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
