' Builds one SQL statement from the form's filter controls, stores it in the shared sSQL field and
' returns it; nothing is executed here. The statement is an outer SELECT over a derived table
' TBL1. TBL1 is a UNION ALL of row branches labelled by JTRANS ('AWAL', 'BELI', 'RETUR', 'REFUND',
' 'TERIMA RETUR' and, for two sVersi values, 'POTONG NOTA SERVICE SUPPLIER'). Each branch is LEFT
' JOINed to its grouped BAYAR totals. The outer WHERE keeps only rows whose NO_FAKTUR appears in a
' second UNION ALL of document numbers, and that second union is where cboBatasan's limit on BAYAR
' against the balance is applied. Every row branch must emit the same columns in the same order,
' so a column added to one branch must be added to all of them.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports System.Data.Odbc
Imports BELREVEX.CELLULAR
Imports BELREVEX.ModuleFunction
Imports BELREVEX.ModuleConnection
Partial Public Class frmLapHutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads cboKriteria, dtTgl_d, dtTgl_s, txtRef, chkKecuali, chkKecualiRetur, cboPerincian,
    ''' cboBatasan and sVersi, and concatenates their values straight into the SQL text.
    ''' </summary>
    Private Function sQuery() As String
        ' sKriteria filters the row branches on DATE(A.TGL) for index 0 and on DATE(A.JTGL) for
        ' index 1, with both ends inclusive. Any other index leaves it empty, so those branches
        ' get no date filter and the txtRef test below starts with WHERE instead of AND.
        Dim sKriteria As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sKriteria = " WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sKriteria = " WHERE DATE(A.JTGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
        End If
        ' sKriteria0 is used only by the 'REFUND' branch, and it filters on A.TGL for both index 0
        ' and index 1.
        Dim sKriteria0 As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sKriteria0 = " WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sKriteria0 = " WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
        End If

        ' sBayar applies the same range to alias Z in the number lists. It is appended right after
        ' each LEFT JOIN, so it filters the Z header rows, not the joined Y rows.
        Dim sBayar As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sBayar = " WHERE DATE(Z.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sBayar = " WHERE DATE(Z.JTGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
        End If

        ' Backslashes and single quotes are doubled so the text can sit inside a single-quoted
        ' LIKE literal. Any % or _ in the text is left alone, so it still acts as a LIKE wildcard.
        Dim sRef As String = txtRef.Text.Replace("\", "\\").Replace("'", "''")

        ' Opens the derived table TBL1, which is closed and aliased after the last row branch.
        sSQL = "SELECT * FROM(" & vbCrLf
        'SALDO AWAL
        sSQL = sSQL + "SELECT DISTINCT 'AWAL' AS JTRANS,A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,0 AS QTY,0 AS AWAL,A.SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",'' AS NAMA,'' AS GD,0 AS QTY2,'' AS SATUAN,0 AS HARGA,0 AS DISC,0 AS JUMLAH") & " FROM THutangDagangAwal A " & vbCrLf
        ' The 'AWAL' branch has no item table, so QTY and the optional detail columns are
        ' constants that keep the column layout equal to the other branches.
        sSQL = sSQL + "Left Join" & vbCrLf
        ' E groups by date, document number, TIPE_BAYAR, the discount columns and VOUCHER. A
        ' document matched by two vouchers therefore gives two E rows and two report rows. A
        ' document with no match gets BAYAR 0, POT_HARGA 0, TIPE_BAYAR '' and TGL_BAYAR set to
        ' NOW() through the IFNULLs in the outer select.
        sSQL = sSQL + "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPembayaranA C " & vbCrLf
        sSQL = sSQL + "INNER JOIN TPembayaranB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
        sSQL = sSQL + "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf
        ' sKriteria already ends with a line break, so an empty criterion adds only a blank line.
        sSQL = sSQL + sKriteria + vbCrLf
        ' A non-empty txtRef adds a substring test on A.REF, and chkKecuali checked turns it into
        ' NOT LIKE, which drops the matching references. The same block is repeated in every
        ' branch that has a REF column.
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF LIKE '%" + sRef + "%' " & vbCrLf
            Else
                sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF NOT LIKE '%" + sRef + "%' " & vbCrLf
            End If
        End If
        ' Every non-aggregated column must be listed here. The E columns are grouped too, so each
        ' E row for a document stays a separate report row.
        sSQL = sSQL + "GROUP BY A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.SALDO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER " & vbCrLf

        'PEMBELIAN
        sSQL = sSQL & "UNION ALL " + vbCrLf
        ' With cboPerincian index 1 the item columns are left out, and QTY sums all TBeliB lines
        ' for the document and E row. With any other index the item columns enter both the select
        ' and the GROUP BY, so each item line gets its own row and QTY is that line's quantity.
        sSQL = sSQL + "Select DISTINCT 'BELI' AS JTRANS,A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,A.NETTO AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TBeliA A " & vbCrLf
        ' This is an INNER JOIN, so a TBeliA header with no TBeliB lines produces no 'BELI' row.
        sSQL = sSQL + "INNER JOIN TBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL + "LEFT JOIN " & vbCrLf
        sSQL = sSQL + "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPembayaranA C " & vbCrLf
        sSQL = sSQL + "INNER JOIN TPembayaranB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
        sSQL = sSQL + "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf
        sSQL = sSQL + sKriteria + vbCrLf
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF LIKE '%" + sRef + "%' " & vbCrLf
            Else
                sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF NOT LIKE '%" + sRef + "%' " & vbCrLf
            End If
        End If
        ' The appended item columns mirror the IIf in this branch's select. Both IIfs must test
        ' the same cboPerincian index so that the selected and grouped columns agree.
        sSQL = sSQL + "GROUP BY A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL ") & vbCrLf


        'RETUR BELI
        If chkKecualiRetur.Checked = False Then
            ' chkKecualiRetur removes only this row branch. TReturBeliA numbers are still added to
            ' the IN list below.
            sSQL = sSQL + "UNION ALL" & vbCrLf
            ' SALDO and BAYAR are negated. For example, NETTO 500000 with an E total of 200000
            ' yields SALDO -500000 and BAYAR -200000, the opposite sign from 'BELI' rows.
            ' POT_HARGA is not negated.
            sSQL = sSQL + "SELECT DISTINCT 'RETUR' AS JTRANS,A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,(-1 * A.NETTO) AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,-1 * IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TReturBeliA A " & vbCrLf
            sSQL = sSQL + "INNER JOIN TReturBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL + "LEFT JOIN " & vbCrLf
            sSQL = sSQL + "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPembayaranA C " & vbCrLf
            sSQL = sSQL + "INNER JOIN TPembayaranB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
            sSQL = sSQL + "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf
            sSQL = sSQL + sKriteria + vbCrLf
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF LIKE '%" + sRef + "%' " & vbCrLf
                Else
                    sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF NOT LIKE '%" + sRef + "%' " & vbCrLf
                End If
            End If
            sSQL = sSQL + "GROUP BY A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL ") & vbCrLf
        End If

        'REFUND BELI NO_NOTA AS NO_FAKTUR
        sSQL += "UNION ALL" & vbCrLf
        ' The document key here is NO_NOTA, which lands in the NO_FAKTUR column because a UNION
        ' takes its column names from the first branch. SALDO comes from the item lines:
        ' HARGA_LAMA 10000, HARGA 9000 and QTY 5 give 5000. JTGL repeats A.TGL, and DISC is a
        ' constant 0 in detail mode.
        sSQL = sSQL + "SELECT DISTINCT 'REFUND' AS JTRANS,A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_NOTA,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,IFNULL(SUM((B.HARGA_LAMA-B.HARGA)*B.QTY),0) AS SALDO,A.TGL AS JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,0 AS DISC,B.TOTAL AS JUMLAH") & " FROM TRefundBeliA A " & vbCrLf
        sSQL = sSQL + "INNER JOIN TRefundBeliB B ON A.NO_NOTA=B.NO_NOTA " & vbCrLf
        sSQL = sSQL + "LEFT JOIN " & vbCrLf
        sSQL = sSQL + "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPembayaranA C " & vbCrLf
        sSQL = sSQL + "INNER JOIN TPembayaranB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
        ' E has the same shape as in the other branches but is matched on NO_NOTA.
        sSQL = sSQL + "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_NOTA=E.NO_FAKTUR " & vbCrLf
        sSQL = sSQL + sKriteria0 + vbCrLf
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                sSQL = sSQL + If(sKriteria0 = "", "WHERE", "AND") + " A.REF LIKE '%" + sRef + "%' " & vbCrLf
            Else
                sSQL = sSQL + If(sKriteria0 = "", "WHERE", "AND") + " A.REF NOT LIKE '%" + sRef + "%' " & vbCrLf
            End If
        End If
        ' A.NETTO is absent because SALDO is an aggregate in this branch, and B.NILAI_DISC is
        ' absent because DISC is a constant.
        sSQL = sSQL + "GROUP BY A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_NOTA,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.TOTAL ") & vbCrLf

        'TERIMA RETUR
        sSQL = sSQL + "UNION ALL " & vbCrLf
        ' 'TERIMA RETUR' rows have the 'BELI' shape, with positive SALDO and BAYAR taken from the
        ' TTerimaRetur tables.
        sSQL = sSQL + "Select DISTINCT 'TERIMA RETUR' AS JTRANS,A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,A.NETTO AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TTerimaReturA A " & vbCrLf
        sSQL = sSQL + "INNER JOIN TTerimaReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL + "LEFT JOIN " & vbCrLf
        sSQL = sSQL + "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPembayaranA C " & vbCrLf
        sSQL = sSQL + "INNER JOIN TPembayaranB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
        sSQL = sSQL + "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf
        sSQL = sSQL + sKriteria + vbCrLf
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF LIKE '%" + sRef + "%' " & vbCrLf
            Else
                sSQL = sSQL + If(sKriteria = "", "WHERE", "AND") + " A.REF NOT LIKE '%" + sRef + "%' " & vbCrLf
            End If
        End If
        sSQL = sSQL + "GROUP BY A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL") & vbCrLf

        'POTONG NOTA SERVICE
        Select Case sVersi
            ' Only these two sVersi values add this branch. The matching number list further down
            ' uses the same test, so the row union and the IN list stay in step.
            Case eVersi.Cyletec, eVersi.CALRIVAN
                sSQL = sSQL + "UNION ALL " & vbCrLf
                ' The REF column is '' and no txtRef test is appended, so txtRef and chkKecuali do
                ' not affect this branch. QTY is fixed at 1, and SALDO and BAYAR are negated
                ' NILAI_PR and the DK total.
                sSQL = sSQL + "Select DISTINCT 'POTONG NOTA SERVICE SUPPLIER' AS JTRANS,A.SUPP,A.CABANG,A.TGL,'' AS REF,A.NO_FAKTUR,1 AS QTY,0 AS AWAL,A.NILAI_PR*-1 AS SALDO,A.TGL AS JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0)*-1 AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",'' AS NAMA,'' AS GD,0 AS QTY2,'' AS SATUAN,0 AS HARGA,0 AS DISC,0 AS JUMLAH") & " FROM TPOTONGNOTASERVICE2 A " & vbCrLf
                sSQL = sSQL + "Left Join" & vbCrLf
                ' E is built from TNOTADEBETA and TNOTADEBETB, summing DK as BAYAR. The discount
                ' columns are constant 0 so the column list matches the E subqueries of the other
                ' branches.
                sSQL = sSQL + "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.DK),0) AS BAYAR,D.TIPE_BAYAR,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.VOUCHER FROM TNOTADEBETA C " & vbCrLf
                sSQL = sSQL + "INNER JOIN TNOTADEBETB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
                sSQL = sSQL + "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf
                sSQL = sSQL + sKriteria + vbCrLf
                sSQL = sSQL + "GROUP BY A.SUPP,A.CABANG,A.TGL,A.NO_FAKTUR,A.NILAI_PR,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER " & vbCrLf
        End Select

        ' Closes the union of row branches. The derived table needs the TBL1 alias to be selected
        ' from.
        sSQL = sSQL & ") TBL1" & vbCrLf

        ' The IN list combines the numbers of every document type with UNION ALL, and repeated
        ' numbers do not change an IN test. Matching is by number alone, so a number shared by two
        ' document types admits the rows of both.
        sSQL = sSQL + "WHERE TBL1.NO_FAKTUR IN (" & vbCrLf

        'SALDO AWAL
        sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        ' For THutangDagangAwal the join also matches SUPP. BAYAR is the IFNULL'd SUM of BAYAR
        ' plus the SUM of DISC, so a document with no matching Y rows counts as 0 paid. For
        ' example, SALDO 1000000 with Y rows of BAYAR 900000 and DISC 100000 gives BAYAR 1000000.
        sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM THutangDagangAwal Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR AND Z.SUPP=Y.SUPP " + sBayar + vbCrLf
        sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.SALDO" & vbCrLf
        sSQL = sSQL + ") TT1 " & vbCrLf

        ' Index 1 keeps numbers whose BAYAR differs from the balance, and index 2 keeps those
        ' where they are equal. Any other index adds no WHERE, so every number is kept. The
        ' 1000000 example is kept by index 2 and dropped by index 1.
        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL + "WHERE TT1.BAYAR <> TT1.SALDO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL + "WHERE TT1.BAYAR = TT1.SALDO " & vbCrLf
        End If

        sSQL = sSQL + "UNION ALL" & vbCrLf
        sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        ' Unlike the THutangDagangAwal list, this join does not match SUPP.
        sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TBeliA Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " + sBayar + vbCrLf
        sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL = sSQL + ") TT1 " & vbCrLf

        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL + "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL + "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If

        sSQL = sSQL + "UNION ALL" & vbCrLf
        sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TReturBeliA Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " + sBayar + vbCrLf
        sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL = sSQL + ") TT1 " & vbCrLf

        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL + "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL + "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If

        sSQL = sSQL + "UNION ALL" & vbCrLf
        sSQL = sSQL + "SELECT TT1.NO_NOTA FROM(" & vbCrLf
        ' The 'REFUND' total uses a correlated SUM of TNotaDebetB.DK with no sBayar date filter.
        ' The balance is computed from the TRefundBeliB lines alone, with the same HARGA_LAMA
        ' minus HARGA formula as the row branch.
        sSQL = sSQL + "SELECT Z.NO_NOTA,IFNULL(SUM((Z.HARGA_LAMA-Z.HARGA)*Z.QTY),0) AS SALDO,IFNULL((SELECT SUM(Y.DK) FROM TNotaDebetB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS BAYAR FROM TRefundBeliB Z " & vbCrLf
        sSQL = sSQL + "GROUP BY Z.NO_NOTA" & vbCrLf
        sSQL = sSQL + ") TT1 " & vbCrLf

        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL + "WHERE TT1.BAYAR <> TT1.SALDO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL + "WHERE TT1.BAYAR = TT1.SALDO " & vbCrLf
        End If

        sSQL = sSQL + "UNION ALL" & vbCrLf
        sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TTerimaReturA Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " + sBayar + vbCrLf
        sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL = sSQL + ") TT1 " & vbCrLf

        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL + "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL + "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If

        'POTONG NOTA PR
        Select Case sVersi
            Case eVersi.Cyletec, eVersi.CALRIVAN
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                ' The list is compared against NILAI_PR as a positive value, even though the row
                ' branch shows it negated.
                sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.NILAI_PR,IFNULL(SUM(Y.DK),0) AS BAYAR FROM TPOTONGNOTASERVICE2 Z LEFT JOIN TNOTADEBETB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " + sBayar + vbCrLf
                sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.NILAI_PR" & vbCrLf
                sSQL = sSQL + ") TT1 " & vbCrLf

                If cboBatasan.SelectedIndex = 1 Then
                    sSQL = sSQL + "WHERE TT1.BAYAR <> TT1.NILAI_PR " & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 2 Then
                    sSQL = sSQL + "WHERE TT1.BAYAR = TT1.NILAI_PR " & vbCrLf
                End If
        End Select

        ' Closes the IN list that began after TBL1.
        sSQL = sSQL + ")" & vbCrLf

        ' The returned text is the same string left in the shared sSQL field.
        Return sSQL
    End Function

End Class
