' Builds the MySQL query text for a purchase payables report from the form's filter controls.
' Purchase headers are joined to their lines and to summed payments, then kept only if their
' invoice passes a paid-status test. The date, reference, detail-level and paid-status choices
' each add clauses, and the result is stored in sSQL and returned.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmLapHutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The control values are read on every call, so the text reflects the form state at the moment
    ''' it is built.
    ''' </summary>
    Private Function sQueryBeli() As String
        Dim sFilter As String = ""
        ' Index 0 filters on TGL and index 1 on JTGL; any other index leaves sFilter empty, so no
        ' date limit applies.
        If cboKriteria.SelectedIndex = 0 Then
            sFilter = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sFilter = " WHERE DATE(A.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        Dim sFilter1 As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sFilter1 = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sFilter1 = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        Dim sFilter2 As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sFilter2 = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sFilter2 = " WHERE DATE(Z.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        sSQL = "SELECT * FROM(" & vbCrLf
        ' At cboPerincian index 1 only header and payment columns are selected; otherwise
        ' line-item columns are added, which gives one row per line.
        sSQL = sSQL & "Select DISTINCT 'BELI' AS JTRANS,A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,A.NETTO AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TBeliA A " & vbCrLf
        sSQL += "INNER JOIN TBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL += "LEFT JOIN " & vbCrLf
        ' Payments are summed per voucher, invoice and discount set, so an invoice paid over
        ' several vouchers yields several rows.
        sSQL += "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPembayaranA C " & vbCrLf
        sSQL += "INNER JOIN TPembayaranB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
        sSQL += "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf
        sSQL += sFilter & vbCrLf
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                ' WHERE is used when no date filter was added, otherwise AND. Backslashes and
                ' single quotes are doubled so they cannot end the string literal.
                sSQL += IIf(sFilter = "", "WHERE", "AND") & " A.REF LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            Else
                sSQL += IIf(sFilter = "", "WHERE", "AND") & " A.REF NOT LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            End If
        End If
        sSQL += "GROUP BY A.SUPP,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL ") & vbCrLf
        sSQL += ") TBL1" & vbCrLf
        sSQL += "WHERE TBL1.NO_FAKTUR IN (" & vbCrLf
        sSQL += "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        ' Settled amount is payments plus discounts, and LEFT JOIN with IFNULL makes an unpaid
        ' invoice count as 0. Example: NETTO 1000 with payments of 600 and a discount of 100 gives
        ' 700.
        sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TBeliA Z LEFT JOIN TPembayaranB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sFilter2 & vbCrLf
        sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL += ") TT1 " & vbCrLf
        ' Index 1 keeps the 700-versus-1000 invoice and index 2 keeps only exact matches. Other
        ' indexes skip the test but still limit results to invoices in the sFilter2 date range.
        If cboBatasan.SelectedIndex = 1 Then 'BELUM LUNAS
            sSQL += "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then 'LUNAS
            sSQL += "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If
        sSQL += ") " & vbCrLf
        Return sSQL
    End Function

End Class
