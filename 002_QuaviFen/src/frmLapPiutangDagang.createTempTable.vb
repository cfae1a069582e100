' Builds the rows of the LPIUTANGDAGANG report table from several document tables and lets the
' form create a pair of work tables on demand. createTempTable first runs one INSERT ... SELECT
' whose inner UNION ALL gathers invoice, opening, return, refund, POS and deduction rows, each
' filtered by the form's date, customer and salesman inputs. It then runs a fixed sequence of
' UPDATE statements that overwrite KREDIT, DISC and DEBET from payment and nota kredit tables and
' recompute AKHIR. Every step reuses the string sSQL, and the steps must run in this order because
' each recomputation reads values the previous UPDATE wrote.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient

Partial Public Class frmLapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any exception stops the remaining statements and is only shown with MsgBox, so statements
    ''' already executed keep their effect and the table can be left partly filled or partly
    ''' updated.
    ''' </summary>
    Private Sub createTempTable()
        Try

            ' whr carries the salesman filter and whr1 does not. whr1 is used for the sources that
            ' select '' AS SALESMAN, because an equality filter on the salesman would always drop
            ' those rows at that level.
            Dim whr As String = ""
            Dim whr1 As String = ""

            whr += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' An empty upper customer code is replaced by 'ZZZ'. With lower bound 'A01' and a
            ' blank upper bound, the clause becomes PELANGGAN BETWEEN 'A01' AND 'ZZZ'. A blank
            ' lower bound compares as '', so every code up to 'ZZZ' passes.
            If txtSupp_s.Text = "" Then
                whr += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                whr += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If

            If txtSalesman.Text <> "" Then
                ' chkKecuali flips the filter from "only this salesman" to "every salesman but
                ' this one". It matters only when txtSalesman has text.
                If chkKecuali.Checked = True Then
                    whr += "AND A.SALESMAN<>'" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
                Else
                    whr += "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If

            whr1 += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            If txtSupp_s.Text = "" Then
                whr1 += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                whr1 += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' The initial value is the same as case 0, so a SelectedIndex outside 0 to 6, such as
            ' -1 when nothing is chosen, still sorts by customer name. The expression is pasted
            ' into the SELECT as SORT1 and is evaluated per row against the TA alias.
            Dim srtSQL As String = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
            Select Case rgTotal.SelectedIndex
                Case 0
                    srtSQL = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
                Case 1
                    srtSQL = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
                Case 2
                    srtSQL = "IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'')"
                Case 3
                    srtSQL = "TA.NO_FAKTUR"
                Case 4
                    srtSQL = "TA.REF"
                Case 5
                    srtSQL = "date_format(TA.TGL,'%d/%m/%Y')"
                Case 6
                    srtSQL = "date_format(TA.JTGL,'%d/%m/%Y')"
            End Select

            ' The column list is positional. The 15 expressions in the SELECT on the next line
            ' must stay in this order, and AKHIR is stored here as DEBET-KREDIT-DISC before any
            ' payment is known.
            sSQL = "INSERT INTO LPIUTANGDAGANG(BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            ' SORT2 is always '' and SORT3 always holds the salesman name. UMUR is the number of
            ' whole days from the document date to today's date on the database server, so a
            ' document dated today gets 0.
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.PELANGGAN,TB.NAMA,TA.AWAL,TA.DEBET,TA.KREDIT,TA.DEBET-TA.KREDIT-TA.DISC AS AKHIR," & srtSQL & " AS SORT1,'' AS SORT2,IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'') AS SORT3,TA.DISC AS DISC,DATEDIFF(DATE(NOW()),DATE(TA.TGL)) AS UMUR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            ' The INNER JOIN to TJUALB means an invoice with no detail rows never appears.
            ' SUM(QTY) is computed but never selected further up, and the outer GROUP BY collapses
            ' exact duplicate header rows.
            sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            sSQL = sSQL & whr & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            ' Only index 0 adds the other document sources. Any other choice reports sales
            ' invoices from TJUALA alone, so the later payment updates then touch only those rows.
            If cboTransaksi.SelectedIndex = 0 Then
                '=============================== PIUTANG AWAL
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' Every branch of the union selects 0 AS AWAL. As a result, the later conditions
                ' AWAL=0 hold for every inserted row.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.SALDO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL = sSQL & whr & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                '=============================== RETUR PENJUALAN
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & whr & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & whr & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                '=============================== REFUND JUAL
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' Refund rows have no salesman or due date of their own, so JTGL copies TGL.
                ' NO_NOTA is renamed NO_FAKTUR so the union columns line up.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM" & vbCrLf
                sSQL = sSQL & "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
                sSQL = sSQL & "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL = sSQL & whr1 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                '=============================== PIUTANG POS
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' This source skips whr entirely. Its date and customer limits come only from the
                ' outer WHERE, and a salesman equality filter there always removes these rows
                ' because SALESMAN is ''. The open amount is TOTAL_HARGA minus TOTAL_BAYAR, taken
                ' only for STATUS 'BAYAR'.
                sSQL = sSQL & "SELECT '' AS CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,0 AS AWAL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPOSA A" & vbCrLf
                sSQL = sSQL & "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                '=============================== RETUR PENJUALAN (langsung dibayar dikuangi tagihan)
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL & whr & vbCrLf
                ' TGANTIRETUR2A is read twice and split by the sign of NETTO: positive values go
                ' to DEBET here and negative values go to KREDIT below. Rows with NETTO exactly 0
                ' are selected by neither branch.
                sSQL = sSQL & "AND A.NETTO>0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                '=============================== GANTI RETUR KREDIT nyata
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' The negative NETTO is kept as it is. NETTO -200 gives KREDIT -200 and an
                ' inserted AKHIR of 0-(-200)-0 = 200.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL & whr & vbCrLf
                sSQL = sSQL & "AND A.NETTO<0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                '=============================== POTONG NOTA KREDIT JUAL
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.TOTAL AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPOTONGNOTA2A A" & vbCrLf
                sSQL = sSQL & whr1 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.TOTAL" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                '=============================== PELUNASAN DENGAN UANG MUKA
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIUANGA A" & vbCrLf
                sSQL = sSQL & whr1 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                ' Only sVersi 4 or 5 adds the two service sources. Any other value leaves the
                ' union as built so far.
                Select Case sVersi
                    Case 4, 5
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,'' AS SALESMAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL = sSQL & whr & vbCrLf
                        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL = sSQL & ") T1 " & vbCrLf

                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL & "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL = sSQL & whr1 & vbCrLf
                        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                        sSQL = sSQL & ") T1 " & vbCrLf
                End Select
            End If
            ' The INNER JOIN drops any row whose PELANGGAN has no MPELANGGAN record, and it
            ' supplies TB.NAMA for the NAMA column.
            sSQL = sSQL & ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf
            ' The date, customer and salesman conditions are applied again on the combined rows.
            ' This is what limits the POS branch, which has no inner filter.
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
            ' The invoice range applies to every source, including the renamed NO_NOTA and INV
            ' values. A blank upper bound again becomes 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' Applied only when the lower reference is filled in. As with the customer and invoice
            ' ranges, a blank txtRef_s becomes 'ZZZ'.
            If txtRef.Text <> "" Then
                If txtRef_s.Text = "" Then
                    sSQL = sSQL & "AND TA.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND 'ZZZ' " & vbCrLf
                Else
                    sSQL = sSQL & "AND TA.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(txtRef_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The table is only inserted into here, so any rows already present in LPIUTANGDAGANG
            ' stay alongside the new ones.
            ExecuteSQL(sSQL)

            ' Payment lines are summed per NO_FAKTUR over the same date range. The sums replace
            ' KREDIT and DISC rather than adding to them, which overwrites the KREDIT selected at
            ' insert time for matching BUKTI values. Documents with no payment in the range keep
            ' their inserted values.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)
            ' This runs after the NO_FAKTUR update. A row whose BUKTI also appears as
            ' FAKTUR_POT_NOTA has its KREDIT and DISC overwritten a second time with these sums.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)
            ' Only rows whose inserted AKHIR is still positive are recomputed. For example, DEBET
            ' 1000 with payments KREDIT 600 and DISC 50 gives AKHIR 0+1000-600-50 = 350. Rows
            ' inserted with zero or negative AKHIR keep the insert-time value.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE AWAL=0 AND AKHIR>0"
            ExecuteSQL(sSQL)
            '---------------------------------- NOTA KREDIT
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)
            ' Only negative balances are recomputed, and here DISC is added instead of subtracted.
            ' A row with KREDIT 500, DISC 0 and an updated DEBET of 200 gets AKHIR 0+200-500+0 =
            ' -300.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT+DISC WHERE AWAL=0 AND AKHIR<0"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates two tables named sTable plus "A" and sTable plus "B". IF NOT EXISTS leaves an
    ''' existing table and its rows untouched, so a column added here never reaches a table that
    ''' already exists.
    ''' </summary>
    Private Sub TemporaryTable(ByVal sTable As String)
        Try
            ' sTable is placed between backticks as given. The A table holds one line per
            ' NO_FAKTUR with customer, salesman and NETTO columns.
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "A` (" & vbCrLf
            sSQL = sSQL & "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `JTGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RELASI` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NRELASI` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SALESMAN` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NSALESMAN` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NETTO` DOUBLE DEFAULT 0," & vbCrLf
            ' Both tables carry an index named TABLE_INDEX on NO_FAKTUR. The same name in the two
            ' tables does not clash, because MySQL index names only need to be unique within a
            ' table.
            sSQL = sSQL & "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            ' The B table holds payment-style lines keyed by NO_FAKTUR and VOUCHER, with five
            ' separate discount columns beside DISC.
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "B` (" & vbCrLf
            sSQL = sSQL & "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `VOUCHER` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE_BAYAR` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NTIPE_BAYAR` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BAYAR` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BIAYA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC3` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC4` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC5` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `NO_GIRO` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `UANG_MUKA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `FAKTUR_POT_NOTA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SALDO_POT_NOTA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ' Failures of either CREATE TABLE are caught and ignored without a message. If the
            ' first statement fails, the second one is never run.
            ExecuteSQL(sSQL)
        Catch ex As Exception

        End Try
    End Sub

End Class
