' Builds the MySQL query text for a detailed receivables report on sales invoices, using the
' filters chosen on the form. An inner query joins invoice headers to their line items and to
' payment rows grouped per voucher. An outer filter then keeps invoices by comparing payments plus
' discounts with the net amount. The finished text is written to the shared sSQL field and also
' returned.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The date, reference, detail-level and settlement choices are read straight from the form
    ''' controls each time this is called.
    ''' </summary>
    Private Function sQueryJual() As String
        Dim sKriteria As String = ""
        ' Index 0 filters on invoice date TGL and index 1 on due date JTGL; any other index adds
        ' no WHERE clause. The dates are formatted as yyyy/MM/dd text, which MySQL compares
        ' against DATE().
        If cboKriteria.SelectedIndex = 0 Then
            sKriteria = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sKriteria = " WHERE DATE(A.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        Dim sKriteriaBayar1 As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sKriteriaBayar1 = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sKriteriaBayar1 = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        Dim sKriteriaBayar As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sKriteriaBayar = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sKriteriaBayar = " WHERE DATE(Z.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        Dim sKriteriaBayar2 As String = ""
        If cboKriteria.SelectedIndex = 0 Then
            sKriteriaBayar2 = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sKriteriaBayar2 = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' sSQL is a class-level field, so any earlier query text in it is overwritten here.
        sSQL = "SELECT * FROM(" & vbCrLf
        ' When cboPerincian is at index 1 the item columns are left out and rows are summarized
        ' per invoice and payment. Otherwise there is one row per line item. TGL_BAYAR falls back
        ' to NOW() when an invoice has no payment.
        sSQL = sSQL & "Select DISTINCT 'JUAL' AS JTRANS,A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,A.NETTO AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TJualA A " & vbCrLf
        sSQL &= "INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL &= "LEFT JOIN " & vbCrLf
        ' Payments are grouped per date, invoice, type, discounts and voucher. An invoice paid by
        ' two vouchers therefore appears twice, with its header values repeated on both rows.
        sSQL &= "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPenerimaanA C " & vbCrLf
        sSQL &= "INNER JOIN TPenerimaanB D ON C.VOUCHER=D.VOUCHER " & vbCrLf
        sSQL &= "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & sKriteria & vbCrLf
        ' An empty txtRef adds no filter. chkKecuali turns the substring match into NOT LIKE. The
        ' text is escaped and then wrapped in % wildcards.
        If Not txtRef.Text = "" Then
            If Not chkKecuali.Checked = True Then
                sSQL = sSQL & "AND A.REF LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
            Else
                sSQL = sSQL & "AND A.REF NOT LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
            End If
        End If
        sSQL &= "GROUP BY A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL ") & vbCrLf
        sSQL &= ") TBL1" & vbCrLf
        sSQL &= "WHERE TBL1.NO_FAKTUR IN (" & vbCrLf
        sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        ' For each invoice, the settled amount is the sum of payments plus discounts, and IFNULL
        ' makes it 0 when there are no payments. Example: NETTO 1000 with BAYAR 700 and DISC 300
        ' gives 1000, which counts as settled.
        sSQL = sSQL & "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TJualA Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sKriteriaBayar & vbCrLf
        sSQL &= "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL &= ") TT1 " & vbCrLf
        ' Index 1 keeps unsettled invoices, index 2 keeps settled ones, and index 0 keeps all of
        ' them.
        If cboBatasan.SelectedIndex = 1 Then 'BELUM LUNAS / BELUM SELESAI
            sSQL &= "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL &= "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If
        sSQL &= ")" & vbCrLf
        Return sSQL
    End Function
End Class
