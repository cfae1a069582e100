' Builds opening-balance rows for a supplier payables recap in the LHUTANGDAGANG table, using
' documents dated before the start date dtTgl_d. One INSERT ... SELECT merges several document
' tables through UNION ALL. Later UPDATE statements fill in payments, discounts and debit notes up
' to the end date dtTgl_s, and then the closing balance. Three sets of six check boxes choose the
' sort and group expressions. The SQL text goes through sSQL, which is declared outside this
' method and is overwritten before each ExecuteSQL call, so the statements must run in the order
' shown.
Imports BELREVEX.CELLULAR
Imports BELREVEX.GRID
Imports BELREVEX.MESSAGE
Imports DevExpress.XtraReports.UI

Partial Public Class frmLapRekapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Must run only after the date and filter controls hold their values, because it reads them
    ''' directly. It adds rows to LHUTANGDAGANG and does not clear the table.
    ''' </summary>
    Private Sub CreateSaldoAwal()
        Dim sWHERE2_trx As String
        Dim sGROUP1, sGROUP2, sGROUP3, sSORT1, sSORT2, sSORT3 As String
        Try

            ' The filter uses the alias A, so it fits every inner branch below. The date test is
            ' strict: with a start date on the 5th, a document dated the 5th is left out.
            sWHERE2_trx = ""
            sWHERE2_trx = sWHERE2_trx & "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' A blank upper supplier bound becomes 'ZZZ'. For example, a lower bound of A01 with a
            ' blank upper bound gives the range 'A01' to 'ZZZ'.
            If txtSupp_s.Text = "" Then
                sWHERE2_trx = sWHERE2_trx & "AND A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWHERE2_trx = sWHERE2_trx & "AND A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If


            ' The literal '' makes SORT1 a constant when no box is checked. Only the first checked
            ' box in this ElseIf chain counts. CheckEdit6-11 and CheckEdit12-17 map to the same
            ' six expressions for SORT2 and SORT3.
            sSORT1 = "''"
            If CheckEdit0.Checked = True Then
                sSORT1 = "TB.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                sSORT1 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
            ElseIf CheckEdit2.Checked = True Then
                ' Invoice number and reference are joined by a fixed run of spaces, so the sort
                ' key orders by invoice first and then by reference.
                sSORT1 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit3.Checked = True Then
                sSORT1 = "TA.REF"
            ElseIf CheckEdit4.Checked = True Then
                ' The date is shown day-first as text, so this sort key orders by day before month
                ' or year.
                sSORT1 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit5.Checked = True Then
                sSORT1 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            sSORT2 = "''"
            If CheckEdit6.Checked = True Then
                sSORT2 = "TB.NAMA"
            ElseIf CheckEdit7.Checked = True Then
                sSORT2 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
            ElseIf CheckEdit8.Checked = True Then
                sSORT2 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit9.Checked = True Then
                sSORT2 = "TA.REF"
            ElseIf CheckEdit10.Checked = True Then
                sSORT2 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit11.Checked = True Then
                sSORT2 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            sSORT3 = "''"
            If CheckEdit12.Checked = True Then
                sSORT3 = "TB.NAMA"
            ElseIf CheckEdit13.Checked = True Then
                sSORT3 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
            ElseIf CheckEdit14.Checked = True Then
                sSORT3 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit15.Checked = True Then
                sSORT3 = "TA.REF"
            ElseIf CheckEdit16.Checked = True Then
                sSORT3 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit17.Checked = True Then
                sSORT3 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            ' Each group expression starts as its sort expression, and only the date choices below
            ' override it.
            sGROUP1 = sSORT1 : sGROUP2 = sSORT2 : sGROUP3 = sSORT3

            ' Date groups use the year-first form, which keeps one group per calendar day, unlike
            ' the day-first sort text. If both CheckEdit4 and CheckEdit5 are checked, SORT1 uses
            ' TGL because of the ElseIf order, but GROUP1 ends on JTGL because that block runs
            ' later.
            If CheckEdit4.Checked = True Then
                sGROUP1 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If

            If CheckEdit10.Checked = True Then
                sGROUP2 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If

            If CheckEdit16.Checked = True Then
                sGROUP3 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If

            If CheckEdit5.Checked = True Then
                sGROUP1 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If

            If CheckEdit11.Checked = True Then
                sGROUP2 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If

            If CheckEdit17.Checked = True Then
                sGROUP3 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If

            ' DEBET and KREDIT are inserted as 0 and AKHIR starts equal to AWAL. The updates
            ' further down replace these values.
            sSQL = "INSERT INTO LHUTANGDAGANG(GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            sSQL = sSQL & "SELECT " & sGROUP1 & " AS GROUP1," & sGROUP2 & " AS GROUP2," & sGROUP3 & " AS GROUP3,TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.SUPP,TB.NAMA,TA.AWAL,0 AS DEBET,0 AS KREDIT,TA.AWAL AS AKHIR," & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2," & sSORT3 & " AS SORT3,TA.DISC AS DISC FROM(" & vbCrLf
            ' Every branch returns the same ten columns in the same order (CABANG, SUPP, TGL,
            ' JTGL, NO_FAKTUR, REF, AWAL, DEBET, KREDIT, DISC), so UNION ALL can stack them. Rows
            ' are not merged, so a document found in two tables appears twice.
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM THUTANGDAGANGAWAL A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TBELIA A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TTERIMARETURA A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            ' Negated amounts lower the balance. For example, a NETTO of 200 adds -200 to AWAL.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TRETURBELIA A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            ' This source has no due-date column, so TGL is used for JTGL.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM" & vbCrLf
            ' Line totals are added up per note, and NO_NOTA is exposed as NO_FAKTUR so the
            ' payment updates can match on BUKTI. The date and supplier filter is applied after
            ' this grouping, through the alias A.
            sSQL = sSQL & "(SELECT TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDBELIA TA INNER JOIN TREFUNDBELIB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
            sSQL = sSQL & "GROUP BY TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TTERIMARETUR2A A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            ' TOTAL is added without a sign change, unlike the negated branches around it.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.TOTAL AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TPOTONGNOTA1A A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TTERIMAUANGA A" & vbCrLf
            sSQL = sSQL & sWHERE2_trx & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf

            ' The extra branch is added only for the two listed versions. Other values of sVersi
            ' leave the union as it is.
            Select Case sVersi
                Case eVersi.VERSI_400, eVersi.VERSI_400BkKsr
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                    ' This source has no REF value, so its rows never pass a REF range filter when
                    ' one is set.
                    sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,A.NILAI_PR*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                    sSQL = sSQL & "FROM TPOTONGNOTASERVICE2 A" & vbCrLf
                    sSQL = sSQL & sWHERE2_trx & vbCrLf
                    sSQL = sSQL & ") T1 " & vbCrLf
            End Select

            ' The inner join keeps only documents whose supplier exists in MSUPPLIER, which also
            ' supplies NAMA. The outer WHERE repeats the date and supplier limits and adds the
            ' invoice and reference ranges.
            sSQL = sSQL & ") TA INNER JOIN MSUPPLIER TB ON TA.SUPP=TB.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(TA.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf


            If txtSupp_s.Text = "" Then
                sSQL = sSQL & "AND TA.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' The invoice range follows the supplier pattern, with a blank upper bound becoming
            ' 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' The reference range is applied only when a lower bound is given. A blank upper bound
            ' again becomes 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL = sSQL & "AND TA.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
            End If

            Call ExecuteSQL(sSQL)


            ' Payments dated up to and including dtTgl_s are totalled per invoice and written into
            ' KREDIT and DISC. SET replaces the values instead of adding to them.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            Call ExecuteSQL(sSQL)

            ' This second pass matches the same payments through FAKTUR_POT_NOTA. A row matched by
            ' both passes keeps only this pass's totals.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL = sSQL & "ON LHUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            Call ExecuteSQL(sSQL)

            ' DEBET is still 0 on every inserted row at this point, so all rows are recomputed.
            ' For example, AWAL 1000, KREDIT 300 and DISC 50 give AKHIR 650.
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE DEBET=0"
            Call ExecuteSQL(sSQL)

            ' Debit-note DK amounts up to dtTgl_s are totalled per invoice into DEBET. Rows with
            ' no matching note keep DEBET at 0.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LHUTANGDAGANG.DEBET=A.BAYAR"
            Call ExecuteSQL(sSQL)

            ' All rows are recomputed here, so AKHIR includes the debit notes loaded above.
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC"
            Call ExecuteSQL(sSQL)


        Catch ex As Exception
            ' Any exception is passed on to the caller, and the later statements are
            ' skipped.
            Throw
        End Try
    End Sub

End Class
