' Lets the user pick which receivable a payment receipt line settles, and loads that receivable's
' outstanding balance into txtSaldo. On Enter the typed number is checked against a union of the
' selected customer's open documents. A match fills the balance and moves focus to txtTipeBayar;
' no match opens a pick list built from the same query. F1 opens that list directly. The query
' text is kept in the shared sSQL field and the chosen row comes back through sValues, so
' ShowPrompt must run before sValues is read.
Imports DevExpress.XtraPrinting
Imports BELREVEX.CELLULAR

Partial Public Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        ' When the field is locked, neither key does anything, so the invoice number and balance
        ' already on the line cannot be replaced from here.
        If txtFaktur.Properties.ReadOnly = True Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' A number is taken only when the list below, this customer's open invoices in the
            ' tables used here, holds it, and its balance is read from there. Otherwise, empty or
            ' not, the lookup opens.
            ' The outstanding balance is (NETTO - DISC) - BAYAR + BIAYA. For example,
            ' 1,000,000 net with 50,000 discount, 600,000 paid and 10,000 cost leaves 360,000.
            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.NPELANGGAN,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
            ' Sales invoices. Each document row is left-joined to every receipt line in
            ' TPENERIMAANB carrying its number, and the group sums their discount, payment and
            ' cost, so a document with no receipts yet still appears with zeros. With bMultiToko
            ' set, rows are limited to one branch: the branch typed on frmPenerimaan when bAdaToko
            ' is set, otherwise sToko. When NAMA_UMUM is not '-', it is appended to the customer
            ' name.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,CASE WHEN A.NAMA_UMUM='-' THEN MPELANGGAN.NAMA ELSE CONCAT(MPELANGGAN.NAMA,' ',A.NAMA_UMUM) END AS NPELANGGAN" & " FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Opening receivables. Their SALDO sits in the column position that the first SELECT
            ' names NETTO, and UNION ALL takes column names from the first SELECT, so the outer
            ' query reads it as TBA.NETTO.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Replacement-for-return documents, filtered by branch and customer the same way as
            ' sales.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Point-of-sale receipts with status BAYAR. The amount owed is the part not paid at
            ' the till: a 500,000 sale with 200,000 paid gives NETTO 300,000, and a later 100,000
            ' receipt leaves a balance of 200,000. REF is blank, the due date is the sale date,
            ' and no branch filter is applied to this part.
            sSQL = sSQL & "SELECT A.INV AS NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TPOSA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.INV=B.NO_FAKTUR WHERE A.STATUS='BAYAR' AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.INV,A.TGL,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
            ' Only the Gentra and TEDCELL versions add this second return table, and only its rows
            ' with a positive NETTO.
            If sVersi = eVersi.Gentra = True Or sVersi = eVersi.TEDCELL Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' AND A.NETTO>0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            End If
            ' Fullpack and APM add service returns; their discount is fixed at 0 and no branch
            ' filter applies.
            Select Case sVersi
                Case eVersi.Fullpack, eVersi.APM
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,0 AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM tpengembalianservicea A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            End Select
            ' With the logistics menu on, logistics documents are matched on the sender column
            ' PENGIRIM rather than a customer column, with no branch filter.
            If bMenuLogistik = True Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TLOGISTIKA A INNER JOIN MPELANGGAN ON A.PENGIRIM=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PENGIRIM='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            End If
            ' Only documents whose balance is not zero remain; a document paid beyond its amount
            ' has a negative balance and is still listed.
            sSQL = sSQL & ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf
            ' The exact-number condition is added only to this call's text, with txtFaktur.Text
            ' bound as @p0, so sSQL stays the full list and can feed the prompt below unchanged.
            ' If several sources hold the same number, the first row returned is used.
            Dim dtFaktur As DataTable = GetDataSetParam("TBA", sSQL & "AND TBA.NO_FAKTUR=@p0", txtFaktur.Text).Tables("TBA")
            If dtFaktur.Rows.Count > 0 Then
                txtSaldo.Value = CDbl(dtFaktur.Rows(0).Item("SALDO"))
                txtTipeBayar.Focus()
            ElseIf ShowPrompt("Prompt Faktur", sSQL, "TBELIA", {"No. Faktur", "Ref.", "Pelanggan", "Tanggal", "Jatuh Tempo", "Saldo"}, False, {"JTGL"}, {150, 150, 250, 100, 150, 100}, {True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur.Text = sValues(0)
                txtSaldo.Value = CDbl(sValues(5))
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same query as the Enter branch, without the number check. The two copies must be
            ' changed together, or F1 and Enter will offer different documents.
            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.NPELANGGAN,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,CASE WHEN A.NAMA_UMUM='-' THEN MPELANGGAN.NAMA ELSE CONCAT(MPELANGGAN.NAMA,' ',A.NAMA_UMUM) END AS NPELANGGAN" & " FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.INV AS NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TPOSA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.INV=B.NO_FAKTUR WHERE A.STATUS='BAYAR' AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.INV,A.TGL,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
            If sVersi = eVersi.Gentra = True Or sVersi = eVersi.TEDCELL Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & IIf(bAdaToko = True, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' AND A.NETTO>0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            End If
            Select Case sVersi
                Case eVersi.Fullpack, eVersi.APM
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,0 AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM tpengembalianservicea A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            End Select
            If bMenuLogistik = True Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN" & " FROM TLOGISTIKA A INNER JOIN MPELANGGAN ON A.PENGIRIM=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PENGIRIM='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            End If
            sSQL = sSQL & ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf
            ' Cancelling the prompt leaves the invoice number and balance as they were.
            If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", {"No. Faktur", "Ref.", "Pelanggan", "Tanggal", "Jatuh Tempo", "Saldo"}, False, {"JTGL"}, {150, 150, 250, 100, 150, 100}, {True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur.Text = sValues(0)
                txtSaldo.Value = CDbl(sValues(5))
            End If
        End If
    End Sub
End Class
