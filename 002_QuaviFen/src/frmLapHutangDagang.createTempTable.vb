' Builds the supplier payables report rows in LHUTANGDAGANG from several purchase, return, refund,
' deduction and cash-receipt tables, then corrects them with payment and debit-note totals.
' createTempTable runs one INSERT ... SELECT over a UNION ALL of document sources, each mapped
' onto the same ten columns. It then runs UPDATE statements in a fixed order, because each one
' reads values the previous ones left. Both methods build text in the form's shared sSQL field and
' hand each statement to ExecuteSQL. TemporaryTable separately creates a pair of invoice and
' payment-detail tables under a caller-given name prefix.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.XtraPrinting.Export.Pdf
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Partial Public Class frmLapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The date, supplier, invoice and reference bounds come from the form controls. If any step
    ''' throws, the catch ends the method and the later statements do not run.
    ''' </summary>
    Private Sub createTempTable()
        Dim sWhere As String
        Dim sSORT1 As String

        Try
            sWhere = ""
            ' sWhere is pasted into every union branch so each source is filtered before the
            ' union. DATE() drops the time part, so documents timed anywhere on the end day are
            ' included.
            sWhere = sWhere & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper supplier bound is widened to 'ZZZ', so only the lower bound limits
            ' the range.
            If txtSupp_s.Text = "" Then
                sWhere = sWhere & "AND A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere = sWhere & "AND A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' This default stays in force when rgTotal.SelectedIndex is outside 0 to 5.
            sSORT1 = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=TA.SUPP)"
            ' SORT1 receives the grouping key picked in rgTotal. Cases 0 and 1 look up names by
            ' the row's supplier code. Cases 4 and 5 store the date as day/month/year text, so
            ' that column compares as text.
            Select Case rgTotal.SelectedIndex
                Case 0
                    sSORT1 = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=TA.SUPP)"
                Case 1
                    sSORT1 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
                Case 2
                    sSORT1 = "TA.NO_FAKTUR"
                Case 3
                    sSORT1 = "TA.REF"
                Case 4
                    sSORT1 = "date_format(TA.TGL,'%d/%m/%Y')"
                Case 5
                    sSORT1 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End Select

            ' Every branch yields AWAL 0 and DISC 0, so the initial AKHIR is DEBET minus KREDIT.
            ' For example, a purchase with NETTO 1000 starts at AKHIR 1000, and a purchase return
            ' with NETTO 400 starts at -400.
            sSQL = "INSERT INTO LHUTANGDAGANG(BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.SUPP,TB.NAMA,TA.AWAL,TA.DEBET,TA.KREDIT,TA.DEBET-TA.KREDIT-TA.DISC AS AKHIR," & sSORT1 & " AS SORT1,'' " & _
                "AS SORT2,'' AS SORT3,TA.DISC AS DISC,DATEDIFF(DATE(NOW()),DATE(TA.TGL)) AS UMUR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            ' Opening balances enter as DEBET from their SALDO. Purchases and received returns
            ' below also add to DEBET.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.SALDO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM THUTANGDAGANGAWAL A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TBELIA A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TTERIMARETURA A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            ' Purchase returns reduce the balance, so their NETTO goes to KREDIT.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TRETURBELIA A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            ' Refund documents carry no due date here, so TGL doubles as JTGL.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf

            sSQL = sSQL & "FROM" & vbCrLf
            ' Refunds are totalled per note from their detail lines first, so sWhere applies to
            ' the grouped derived table A.
            sSQL = sSQL & "(SELECT TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDBELIA TA INNER JOIN TREFUNDBELIB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
            sSQL = sSQL & "GROUP BY TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            ' TTERIMARETUR2A is split by sign. Positive NETTO becomes DEBET, and negative NETTO is
            ' negated into KREDIT, so NETTO -250 gives KREDIT 250. Rows with NETTO 0 match neither
            ' branch.
            sSQL = sSQL & "FROM TTERIMARETUR2A A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & "AND A.NETTO>0 " & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO*-1 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TTERIMARETUR2A A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & "AND A.NETTO<0 " & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            ' Deduction notes add their TOTAL to DEBET.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.TOTAL AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TPOTONGNOTA1A A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL & "FROM TTERIMAUANGA A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf

            ' This source is added only for the two AutoService versions. Its REF is blank, so
            ' when a reference filter is set, '' falls below the non-empty lower bound and these
            ' rows drop out.
            Select Case sVersi
                Case Is = eVersi.AutoService, eVersi.AutoServiceWin
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC" & vbCrLf
                    sSQL = sSQL & "FROM TPOTONGNOTASERVICE2 A" & vbCrLf
                    sSQL = sSQL & sWhere & vbCrLf
                    sSQL = sSQL & ") T1 " & vbCrLf
            End Select

            ' The inner join keeps only rows whose supplier code exists in MSUPPLIER, and supplies
            ' NAMA. The outer WHERE repeats the date and supplier bounds, and adds the invoice and
            ' reference bounds on the unioned rows.
            sSQL = sSQL & ") TA INNER JOIN MSUPPLIER TB ON TA.SUPP=TB.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL = sSQL & "AND TA.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' As with suppliers, an empty upper invoice bound becomes 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The reference filter is applied only when a lower bound is given. An empty upper
            ' reference is widened to 'ZZZ' as the supplier and invoice bounds are.
            If txtRef.Text <> "" Then
                sSQL = sSQL & "AND TA.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            ' Payments dated in the report range are summed per invoice. Their totals replace
            ' KREDIT and DISC rather than adding to them. Every inserted row has AWAL 0, so that
            ' condition matches any row whose BUKTI equals a paid invoice.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LHUTANGDAGANG.AWAL=0 SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' Payments made against deduction notes are matched by FAKTUR_POT_NOTA. A row matched
            ' by both updates keeps the values from this second one.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL = sSQL & "ON LHUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA AND LHUTANGDAGANG.AWAL=0 SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' Only rows positive after the insert are recomputed. For example, DEBET 1000,
            ' payments 600 and DISC 50 give AKHIR 0+1000-600-50 = 350, and overpayment can turn
            ' AKHIR negative here.
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE AWAL=0 AND AKHIR>0"
            ExecuteSQL(sSQL)

            ' Debit-note amounts in range replace DEBET for matching invoices. This runs after the
            ' AKHIR recalculation above, so the new DEBET affects AKHIR only through the next
            ' statement's negative-row pass.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LHUTANGDAGANG.AWAL=0 SET LHUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)

            ' Rows still negative get DEBET from the debit-note sum, and DISC is added back
            ' instead of subtracted. This includes rows that the update above pushed below zero.
            ' Example: return KREDIT 500, debit notes 300, DISC 0 gives AKHIR = 0+300-500+0 =
            ' -200. Rows with AKHIR exactly 0 are touched by neither recalculation.
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT+DISC WHERE AWAL=0 AND AKHIR<0"
            ExecuteSQL(sSQL)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Two tables are created, named sTable plus "A" and sTable plus "B". IF NOT EXISTS leaves an
    ''' existing table with that name unchanged, even if its columns differ.
    ''' </summary>
    Private Sub TemporaryTable(ByVal sTable As String)
        Try
            ' The A table holds one row per invoice with the supplier code in RELASI, its name in
            ' NRELASI, and NETTO. It is indexed on NO_FAKTUR for joins by invoice.
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "A` (" & vbCrLf
            sSQL = sSQL & "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `JTGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RELASI` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NRELASI` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NETTO` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            ' The B table holds payment lines per invoice and voucher, with payment type, amounts,
            ' five discount columns, and deduction-note fields. It is indexed on NO_FAKTUR like
            ' the A table.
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
            ExecuteSQL(sSQL)
        Catch ex As Exception

        End Try
    End Sub
End Class
