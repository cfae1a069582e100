' Lists a customer's unpaid receivables in a pop-up grid and handles a few edit events on the same
' form. ShowPopUpPiutang builds one MySQL query over opening balances, sales, returns, refunds,
' replacements and POS invoices, plus service documents for two versions. It nets each document's
' debits against its payments, discounts and credits, then binds the non-zero balances to
' GridControl2. The branch code lookup fills txtToko, whose change handler then looks up the
' branch name. The general-customer checkbox controls the ID-card checkbox.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.BarCodes
Imports DevExpress.XtraPrinting.BarCode
Imports MySql.Data.MySqlClient
Partial Public Class frMPELANGGAN
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Each union branch puts its amount in exactly one of AWAL, DEBET, KREDIT or DISC and zeros in
    ''' the rest, so the outer sums can simply add them up. For example, a sale with NETTO 1000, a
    ''' payment with BAYAR 600 and DISC 50 gives NETTO 1000, BAYAR 650 and SISA 350, and that row is
    ''' shown.
    ''' </summary>
    Private Sub ShowPopUpPiutang()
        Try
            ' Plain assignment resets the shared sSQL field, so text from earlier queries on the
            ' form is dropped.
            sSQL = "SELECT T3.* FROM(" & vbCrLf
            sSQL += "SELECT 'PIUTANG' AS TIPE,T2.NAMA AS RELASI,T2.BUKTI AS NO_FAKTUR,SUM(T2.AWAL)+SUM(T2.DEBET) AS NETTO,SUM(T2.KREDIT)+SUM(DISC) AS BAYAR,T2.REF,T2.TGL,T2.JTGL,SUM(T2.AWAL)+SUM(T2.DEBET)-SUM(T2.KREDIT)-SUM(DISC) AS SISA FROM (" & vbCrLf
            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.PELANGGAN AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC FROM (" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM TPIUTANGDAGANGAWAL A WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payment rows reuse the document's TGL, JTGL and REF, so the outer GROUP BY merges
            ' them with the document row. Because of the inner join to TPENERIMAANA, payment lines
            ' without a header row are not counted.
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TJUALA A WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TJUALA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' A sales return lowers the balance as KREDIT, and the next branch adds credit-note
            ' amounts (DK) back as DEBET.
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURJUALA A WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refund lines are summed per NO_NOTA, and the refund date also serves as its due
            ' date.
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TGANTIRETURA A WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TGANTIRETURA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Only POS invoices with STATUS 'BAYAR' are included, and only their unpaid part
            ' (TOTAL_HARGA-TOTAL_BAYAR) counts as debit. Branch and REF are left empty.
            sSQL += "SELECT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,(TOTAL_HARGA-TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOSA A WHERE A.PELANGGAN=@PELANGGAN  AND A.STATUS='BAYAR' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPOSA A INNER JOIN TPENERIMAANB C ON A.INV=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN  AND A.STATUS='BAYAR' " & vbCrLf

            ' The service-document sources are added only for these two values of sVersi; other
            ' versions leave them out of the union.
            Select Case sVersi
                Case eVersi.Perkakas, eVersi.PermataBaru
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A WHERE A.PELANGGAN=@PELANGGAN  " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN  " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,(A.NETTO) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPENGEMBALIANSERVICEA A WHERE A.PELANGGAN=@PELANGGAN  " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN=@PELANGGAN  " & vbCrLf
            End Select

            sSQL += ") T1 " & vbCrLf
            sSQL += ") T2 " & vbCrLf
            sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA" & vbCrLf
            ' The <> filter keeps negative balances, such as overpayments, as well as positive
            ' ones.
            sSQL += ") T3 WHERE T3.SISA<>0" & vbCrLf
            sSQL += "ORDER BY T3.TGL DESC" & vbCrLf

            daTrading = New MySqlDataAdapter(sSQL, CN)
            ' One named parameter supplies every @PELANGGAN in the union with the code in txtKode.
            daTrading.SelectCommand.Parameters.AddWithValue("@PELANGGAN", txtKode.Text)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            ' Each call binds the grid to a new DataTable, replacing whatever it showed before.
            GridControl2.DataSource = dtTrading

            panelHistorisHutang.Visible = True
        Catch ex As Exception
            ' On failure the error text is shown, and the panel keeps its current visibility.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt lists MCABANG with columns in the order NAMA, AL1, AL2, TELP, KODE, NPWP, so
        ' sValues(4) holds KODE. Setting txtToko.Text then fires its EditValueChanged handler.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(4)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The code is escaped before it is put into the WHERE text. An unknown code returns the ""
        ' default, which clears the name.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub chkPelangganUmum_CheckedChanged(sender As Object, e As EventArgs) Handles chkPelangganUmum.CheckedChanged
        ' The ID-card option can be used only for a general customer, and every toggle clears it.
        chkIsiKTP.Enabled = chkPelangganUmum.Checked
        chkIsiKTP.Checked = False
    End Sub
    Private Sub txtDisc_EditValueChanged(sender As Object, e As EventArgs) Handles txtDisc.EditValueChanged

    End Sub

End Class
