' Fills the LPIUTANGDAGANG report table with one row per receivable document that passes the
' form's filters, then settles each row's payments and balance with follow-up updates.
' createTempTable first turns the date, customer, salesman and grouping controls into SQL
' fragments. It then runs one INSERT ... SELECT over a UNION ALL of document sources, followed by
' five UPDATE statements whose order matters, because each one reads columns that earlier ones
' wrote. Every statement is built in the class-level sSQL and sent through
' BELREVEX.CELLULAR.ExecuteSQL. Typed text goes through MySqlHelper.EscapeString before it is
' spliced in, and dates go in as yyyy/MM/dd text.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraBars
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Partial Public Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows are inserted with AWAL 0 and AKHIR = DEBET - KREDIT. The updates after the insert then
    ''' replace KREDIT, DISC, DEBET and AKHIR for matching documents, so the table is only complete
    ''' once all six statements have run in this order.
    ''' </summary>
    Private Sub createTempTable()
        Try
            Dim whereTgl As String = ""
            ' DATE() cuts the stored timestamp to its day, so when both pickers name the same day
            ' the range still covers every time within that day.
            whereTgl = whereTgl & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper customer bound becomes 'ZZZ', so a lower bound of 'C010' alone gives
            ' BETWEEN 'C010' AND 'ZZZ'.
            If txtSupp_s.Text = "" Then
                whereTgl = whereTgl & "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                whereTgl = whereTgl & "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' The salesman test is added only when a code is typed. chkKecuali turns it from equal
            ' to not-equal, so that salesman's documents are dropped instead of kept.
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked = True Then
                    whereTgl = whereTgl & "AND A.SALESMAN<>'" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
                Else
                    whereTgl = whereTgl & "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If

            ' whereTgl2 repeats whereTgl without the salesman test. It serves the sources whose
            ' subquery A has no SALESMAN column, where A.SALESMAN would not resolve. Those rows
            ' still meet the salesman test in the outer WHERE, against their '' AS SALESMAN.
            Dim whereTgl2 As String = ""
            whereTgl2 = whereTgl2 & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                whereTgl2 = whereTgl2 & "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                whereTgl2 = whereTgl2 & "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' Each level defaults to the literal '' so the SELECT still has a GROUPn/SORTn
            ' expression when no box of that level is checked. Within a level the ElseIf chain
            ' takes the first checked box, in the order customer name, customer group, salesman,
            ' invoice plus reference, reference, date and due date. The expressions use the TA/TB
            ' aliases of the final query.
            Dim tgroup1 As String = "''"
            Dim tgroup2 As String = "''"
            Dim tgroup3 As String = "''"
            If CheckEdit0.Checked = True Then
                tgroup1 = "TB.NAMA"
            ElseIf CheckEdit1.Checked Then
                ' This correlated subquery runs per row of the outer TA: it finds the customer's
                ' KLP in MPELANGGAN and returns the NAMA of that MKLPPELANGGAN row.
                tgroup1 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
            ElseIf CheckEdit2.Checked Then
                ' When MSYSTEM's TAMPIL_SALES reads "1", every row gets '-' at this level, so the
                ' salesman level puts all rows in one group. Otherwise the salesman's NAMA is
                ' looked up per row.
                Dim tampilsales As String = GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString()
                If tampilsales = "1" Then
                    tgroup1 = "'-'"
                Else
                    tgroup1 = "(SELECT NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN)"
                End If

            ElseIf CheckEdit3.Checked Then
                ' The invoice number and reference are joined with a fixed run of spaces, so rows
                ' group by the pair and not by either value alone.
                tgroup1 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit4.Checked Then
                tgroup1 = "TA.REF"
            ElseIf CheckEdit5.Checked Then
                tgroup1 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit6.Checked Then
                tgroup1 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            ' Levels two and three offer the same seven choices, through CheckEdit7 to CheckEdit13
            ' and CheckEdit14 to CheckEdit20.
            If CheckEdit7.Checked = True Then
                tgroup2 = "TB.NAMA"
            ElseIf CheckEdit8.Checked Then
                tgroup2 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
            ElseIf CheckEdit9.Checked Then
                Dim tampilsales As String = GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString()
                If tampilsales = "1" Then
                    tgroup2 = "'-'"
                Else
                    tgroup2 = "(SELECT NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN)"
                End If
            ElseIf CheckEdit10.Checked Then
                tgroup2 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit11.Checked Then
                tgroup2 = "TA.REF"
            ElseIf CheckEdit12.Checked Then
                tgroup2 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit13.Checked Then
                tgroup2 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            If CheckEdit14.Checked = True Then
                tgroup3 = "TB.NAMA"
            ElseIf CheckEdit15.Checked Then
                tgroup3 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
            ElseIf CheckEdit16.Checked Then
                Dim tampilsales As String = GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString()
                If tampilsales = "1" Then
                    tgroup3 = "'-'"
                Else
                    tgroup3 = "(SELECT NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN)"
                End If
            ElseIf CheckEdit17.Checked Then
                tgroup3 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit18.Checked Then
                tgroup3 = "TA.REF"
            ElseIf CheckEdit19.Checked Then
                tgroup3 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit20.Checked Then
                tgroup3 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            ' gro1 to gro3 feed GROUP1 to GROUP3, and tgroup1 to tgroup3 feed SORT1 to SORT3. They
            ' differ only for the date choices: gro holds year-first yyyy/mm/dd text, which sorts
            ' as a string in date order, while tgroup keeps the day-first dd/mm/yyyy text.
            Dim gro1 As String = tgroup1
            Dim gro2 As String = tgroup2
            Dim gro3 As String = tgroup3

            ' Each override tests its box on its own, outside the ElseIf chains above.
            If CheckEdit5.Checked Then
                gro1 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit12.Checked Then
                gro2 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit19.Checked Then
                gro3 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If

            If CheckEdit6.Checked Then
                gro1 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit13.Checked Then
                gro2 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit20.Checked Then
                gro3 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If

            ' The INSERT column list must match the SELECT list position by position. AKHIR starts
            ' as DEBET - KREDIT, so a sale of 1000 starts at 1000 and a return of 250 at -250. The
            ' updates below select rows by that sign.
            sSQL = "INSERT INTO LPIUTANGDAGANG(GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            sSQL = sSQL & "SELECT " & gro1 & " AS GROUP1," & gro2 & " AS GROUP2," & gro3 & " AS GROUP3,TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.PELANGGAN,TB.NAMA,TA.AWAL,TA.DEBET,TA.KREDIT,TA.DEBET-TA.KREDIT AS AKHIR," & tgroup1 & " AS SORT1," & tgroup2 & " AS SORT2," & tgroup3 & " AS SORT3,TA.DISC AS DISC FROM(" & vbCrLf
            ' Every UNION ALL branch yields the same eleven columns in the order CABANG,
            ' PELANGGAN, SALESMAN, TGL, JTGL, NO_FAKTUR, REF, AWAL, DEBET, KREDIT, DISC, because
            ' UNION ALL pairs columns by position, not by name. Sources without a salesman or due
            ' date fill those columns with '' and TGL.
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            ' Sales headers are joined to their detail lines and regrouped per header, so an
            ' invoice with many lines still yields one row and its NETTO is counted once as DEBET.
            sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            sSQL = sSQL & whereTgl & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf

            ' All other sources are added only when the first transaction choice is selected. Any
            ' other choice limits the report to the TJUALA invoices above.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' Opening balances go in as DEBET with AWAL still 0, like any other document, so
                ' the AWAL=0 tests in the updates below match them too.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.SALDO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL = sSQL & whereTgl & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & whereTgl & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' Sales returns are credits: NETTO goes to KREDIT, so their AKHIR starts negative.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & whereTgl & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' TREFUNDJUALA documents are keyed by NO_NOTA, which is renamed NO_FAKTUR so it
                ' lines up with the other branches and lands in BUKTI. Their amount is the summed
                ' TOTAL of the detail lines.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM" & vbCrLf
                sSQL = sSQL & "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
                sSQL = sSQL & "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL = sSQL & whereTgl2 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' POS sales with STATUS 'BAYAR' add their unpaid remainder TOTAL_HARGA -
                ' TOTAL_BAYAR as DEBET. This branch has no date, customer or salesman test of its
                ' own, so only the outer WHERE narrows it.
                sSQL = sSQL & "SELECT '' AS CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,0 AS AWAL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPOSA A" & vbCrLf
                sSQL = sSQL & "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL & whereTgl & vbCrLf
                ' The same table feeds two branches split by sign. Positive NETTO goes to DEBET,
                ' and negative NETTO goes to KREDIT with its sign kept. A NETTO of exactly 0
                ' matches neither branch.
                sSQL = sSQL & "AND A.NETTO>0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL & whereTgl & vbCrLf
                sSQL = sSQL & "AND A.NETTO<0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' TPOTONGNOTA2A rows enter as credits of their TOTAL. They have no salesman
                ' column, hence whereTgl2.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.TOTAL AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPOTONGNOTA2A A" & vbCrLf
                sSQL = sSQL & whereTgl2 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.TOTAL" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIUANGA A" & vbCrLf
                sSQL = sSQL & whereTgl2 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                ' The TPENGEMBALIANSERVICEA branch (DEBET) and the TPOTONGNOTASERVICE branch
                ' (KREDIT of NILAI_SR) are added only when sVersi is Retail or Service.
                If sVersi = eVersi.Retail Or sVersi = eVersi.Service Then
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                    sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,'' AS SALESMAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                    sSQL = sSQL & whereTgl & vbCrLf
                    sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                    sSQL = sSQL & ") T1 " & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC" & vbCrLf
                    sSQL = sSQL & "FROM TPOTONGNOTASERVICE A" & vbCrLf
                    sSQL = sSQL & whereTgl2 & vbCrLf
                    sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                    sSQL = sSQL & ") T1 " & vbCrLf
                End If
            End If

            ' The inner join to MPELANGGAN supplies TB.NAMA and drops any row whose customer code
            ' is not in that table.
            sSQL = sSQL & ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf
            ' The outer WHERE repeats the date, customer and salesman tests on TA. It is the only
            ' filter for the POS branch and the only salesman test for the branches built with
            ' whereTgl2. With an equal-salesman filter, rows carrying '' as salesman fall out
            ' here.
            sSQL = sSQL & "WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL = sSQL & "AND TA.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND TA.SALESMAN<>'" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
                Else
                    sSQL = sSQL & "AND TA.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If
            ' The invoice number range is always applied and, like the customer range, turns an
            ' empty upper bound into 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The reference range applies only when the lower bound is filled. As with invoices, an
            ' empty upper reference bound becomes 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL = sSQL & "AND TA.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", MySqlHelper.EscapeString(txtRef_s.Text)) & "' " & vbCrLf
            End If
            BELREVEX.CELLULAR.ExecuteSQL(sSQL)

            ' Receipts dated in the range are summed per invoice and written over KREDIT and DISC
            ' of matching rows. For example, receipts of 300 and 200 with discounts 10 and 0 give
            ' KREDIT 500 and DISC 10. The insert-time KREDIT is replaced, not added to, and AKHIR
            ' is left for a later step.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            BELREVEX.CELLULAR.ExecuteSQL(sSQL)

            ' This pass does the same, keyed on FAKTUR_POT_NOTA. A row matched here has KREDIT and
            ' DISC replaced again, so for a row matched by both passes this one wins.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            BELREVEX.CELLULAR.ExecuteSQL(sSQL)

            ' AKHIR>0 still reads the insert-time DEBET - KREDIT, so only rows that started
            ' positive are recomputed here. Continuing the example, DEBET 1000 less KREDIT 500 and
            ' DISC 10 gives AKHIR 490. Rows that started negative are left for the last update.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE AWAL=0 AND AKHIR>0"
            BELREVEX.CELLULAR.ExecuteSQL(sSQL)

            ' DEBET is replaced by the summed DK of credit notes in the range, so for matched rows
            ' the original document amount no longer stays in DEBET. AKHIR is taken from it at
            ' once, whatever its sign, with DISC added back as for the credit documents below.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.DEBET=A.BAYAR,LPIUTANGDAGANG.AKHIR=LPIUTANGDAGANG.AWAL+A.BAYAR-LPIUTANGDAGANG.KREDIT+LPIUTANGDAGANG.DISC"
            BELREVEX.CELLULAR.ExecuteSQL(sSQL)

            ' Picks up the credit documents (negative from the insert, DEBET still 0) that no
            ' credit note touched; here DISC is added back instead of subtracted. An overpaid
            ' invoice keeps the AKHIR worked out above.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT+DISC WHERE AWAL=0 AND AKHIR<0 AND DEBET=0"
            BELREVEX.CELLULAR.ExecuteSQL(sSQL)
        Catch ex As Exception
            ' Any failure while building or running the statements ends the method with a message
            ' box. This handler does not undo statements that already ran.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
