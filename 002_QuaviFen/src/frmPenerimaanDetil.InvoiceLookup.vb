' Lets the user pick an unpaid receivable document for the chosen customer and fills in its
' number, balance, date and due date. The search button builds one UNION ALL query over several
' document sources and shows it in a prompt. When ShowPrompt returns True, the chosen number and
' balance are read from sValues. Writing the number into txtFaktur raises EditValueChanged, which
' finds the document table by table and copies its dates. Every user value placed in SQL goes
' through SqlText.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports BELREVEX

Partial Public Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so text can sit inside a single-quoted SQL literal,
    ''' and turns Nothing into an empty string. For example, O'Ne\x becomes O''Ne\\x. Backslash
    ''' escaping matters for the MySQL-style SQL built here (DATE_FORMAT, IFNULL), where backslash
    ''' starts an escape in strings.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtFaktur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur.ButtonClick
        ' A read-only field means the record must not change, so no prompt is shown.
        If txtFaktur.Properties.ReadOnly Then
            Exit Sub
        End If
        ' The outer query works out each document's balance as (NETTO - DISC) - BAYAR + BIAYA. For
        ' example, 1000, 50, 600 and 10 give 360. Both dates are returned as dd/mm/yyyy text.
        sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.NPELANGGAN,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL," & _
            "DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
        ' Sales invoices. The LEFT JOIN to the receipt lines keeps invoices with no receipts, and
        ' IFNULL then makes their sums 0. The branch filter is added only when bMultiToko is set.
        ' It uses the receipt header's store field when bAdaToko is set, and sToko otherwise. The
        ' customer name gets NAMA_UMUM appended unless that value is '-'.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA," & _
            "CASE WHEN A.NAMA_UMUM='-' THEN MPELANGGAN.NAMA ELSE CONCAT(MPELANGGAN.NAMA,' ',A.NAMA_UMUM) END AS NPELANGGAN FROM " & _
            "TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
        ' Grouping on the header columns folds many receipt lines into one row per invoice.
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Opening balances. UNION ALL matches columns by position, so SALDO here fills the slot
        ' the outer query calls NETTO.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN FROM " & _
            "TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN FROM " & _
            "TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Paid POS transactions, joined to receipts on INV. The amount owed is TOTAL_HARGA minus
        ' TOTAL_BAYAR. This branch has no store filter, and its due date is its own date.
        sSQL = sSQL & "SELECT A.INV AS NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN FROM " & _
            "TPOSA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "LEFT JOIN TPENERIMAANB B ON A.INV=B.NO_FAKTUR WHERE A.STATUS='BAYAR' AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.INV,A.TGL,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
        ' Included only for the Optik and Apotik versions, and only for rows with a positive
        ' NETTO.
        If sVersi = eVersi.Optik Or sVersi = eVersi.Apotik Then
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN FROM " & _
                "TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
                "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlText(frmPenerimaan.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' AND A.NETTO>0" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        End If
        Select Case sVersi
            Case eVersi.Service, eVersi.Gudang
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Service returns. DISC is fixed at 0 instead of being summed from the receipt
                ' lines.
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,0 AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN FROM tpengembalianservicea A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
                    "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        End Select
        ' Logistics documents match the customer through PENGIRIM, not PELANGGAN.
        If bMenuLogistik Then
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MPELANGGAN.NAMA AS NPELANGGAN FROM TLOGISTIKA A INNER JOIN MPELANGGAN ON A.PENGIRIM=MPELANGGAN.KODE " & _
                "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PENGIRIM='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        End If
        ' Only documents with a nonzero balance are shown. Overpaid documents with a negative
        ' balance still appear.
        sSQL = sSQL & ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf
        ' The six column widths and captions follow the six selected columns. Index 0 is the
        ' document number and index 5 is SALDO.
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref.", "Pelanggan", "Tanggal", "Jatuh Tempo", "Saldo"}, False, New String() {"JTGL"}, New Integer() {150, 150, 250, 100, 150, 100}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Setting the text raises txtFaktur_EditValueChanged, which fills dtTgl and dtJTGL.
            txtFaktur.Text = sValues(0)
            txtSaldo.Value = CDbl(sValues(5))
        End If

    End Sub

    Private Sub txtFaktur_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur.EditValueChanged
        ' A cleared number leaves the dates as they are and skips the lookups.
        If txtFaktur.Text = "" Then
            Exit Sub
        End If
        ' The tables are checked in a fixed order, and the first one holding the number wins, so a
        ' number repeated in several tables takes its dates from the earlier table. Each date is
        ' read with its own query, and CDate parses the returned text using the current culture.
        If bValidFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            dtTgl.DateTime = CDate(GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString)
            dtJTGL.DateTime = CDate(GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "JTGL", "").ToString)
        ElseIf bValidFieldValue("TPIUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            dtTgl.DateTime = CDate(GetFieldValue("TPIUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString)
            dtJTGL.DateTime = CDate(GetFieldValue("TPIUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "JTGL", "").ToString)
        ElseIf bValidFieldValue("TGantiReturA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            dtTgl.DateTime = CDate(GetFieldValue("TGantiReturA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString)
            dtJTGL.DateTime = CDate(GetFieldValue("TGantiReturA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "JTGL", "").ToString)
        ElseIf bValidFieldValue("TGantiRetur2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            dtTgl.DateTime = CDate(GetFieldValue("TGantiRetur2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString)
            ' This table gives no due date to the prompt (its query aliases TGL as JTGL), so the
            ' due date is set equal to the date here too.
            dtJTGL.DateTime = dtTgl.DateTime
        ElseIf bValidFieldValue("TLOGISTIKA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            dtTgl.DateTime = CDate(GetFieldValue("TLOGISTIKA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString)
            ' Same rule as above for logistics documents: the due date equals the date.
            dtJTGL.DateTime = dtTgl.DateTime
        Else
            ' Service returns are checked only in the Service and Gudang versions. In any other
            ' case no match is found and both dates keep their previous values.
            Select Case sVersi
                Case eVersi.Service, eVersi.Gudang
                    If bValidFieldValue("tpengembalianservicea", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
                        dtTgl.DateTime = CDate(GetFieldValue("tpengembalianservicea", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString)
                        ' Service returns have no separate due date, so TGL fills both fields,
                        ' matching the lookup query.
                        dtJTGL.DateTime = CDate(GetFieldValue("tpengembalianservicea", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString)
                    End If
            End Select
        End If
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' All saving is done in SimpanData; the button only calls it.
        SimpanData()
    End Sub
End Class
