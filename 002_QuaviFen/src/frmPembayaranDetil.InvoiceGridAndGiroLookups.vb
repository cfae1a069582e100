' Holds the lookups and balance calculations for one payment-detail entry against a supplier. The
' supplier button rebuilds the session's rows in LGRIDFAKTUR with every unsettled purchase,
' opening-payable and return document, then opens frmGridFaktur over them. The giro, down-payment
' and credit-note fields each offer a prompt built into the shared sSQL and passed to ShowPrompt,
' and a pick copies sValues(0) into the field. Each field's EditValueChanged handler then shows
' what is left of that document: its stored amount minus the SUM(BAYAR) of TPEMBAYARANB rows that
' reference it. A set down payment also dictates and locks the payment type through
' txtFakturUM_LostFocus.
Imports BELREVEX.CELLULAR

Partial Public Class frmPembayaranDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles every backslash, then every single quote, so the value can sit inside a quoted SQL
    ''' literal; for example ab'c\ becomes ab''c\\.
    ''' </summary>
    Private Function EscapeSqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

#Region "BUTTON KE SCREEN"
    ''' <summary>
    ''' Needs a non-empty supplier code that exists in MSUPPLIER; otherwise it returns focus to the
    ''' supplier box and builds nothing.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If txtSupp.Text = "" Then
            MsgBox("Pilih Supplier dahulu", MsgBoxStyle.Information)
            txtSupp.Focus()
            Exit Sub
        End If

        If Not bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSqlText(txtSupp.Text) & "'") Then
            MsgBox("Salah pengisian di kolom supplier", MsgBoxStyle.Information)
            txtSupp.Focus()
            Exit Sub
        End If

        Try
            ' Clears this RANDOM_ID's earlier rows so reopening the grid does not list invoices
            ' twice; rows under other RANDOM_ID values are left alone.
            ExecuteSQL("DELETE FROM LGRIDFAKTUR WHERE RANDOM_ID='" & RANDOM_ID & "'")

            sSQL = "INSERT INTO LGRIDFAKTUR(NO_FAKTUR,REF,TGL,JTGL,SALDO,BAYAR,CENTANG,RANDOM_ID)" & vbCrLf
            ' SALDO and BAYAR both start at the outstanding amount, so every row proposes full
            ' payment and starts unchecked (CENTANG 0); for example NETTO 1000, DISC 50, paid 300,
            ' BIAYA 20 gives 1000-50-300+20 = 670.
            sSQL = sSQL & "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS BAYAR,0 AS CENTANG,'" & RANDOM_ID & "' AS RANDOM_ID FROM (" & vbCrLf
            ' Purchase invoices, with discounts, payments and costs from TPEMBAYARANB summed per
            ' invoice; IFNULL turns an invoice with no payment rows into 0 rather than NULL. The
            ' store filter is added only when bMultiToko, taking the store from
            ' frmPembayaran.txtToko when bAdaToko and from sToko otherwise.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TBELIA A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, EscapeSqlText(frmPembayaran.txtToko.Text), sToko) & "' AND ", "") & " A.SUPP='" & EscapeSqlText(txtSupp.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Opening payables put SALDO where the other branches put NETTO; UNION ALL takes
            ' column names from the first branch, so the outer query reads it as TBA.NETTO. This
            ' join also matches on SUPP, the other two only on NO_FAKTUR.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM THUTANGDAGANGAWAL A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR AND A.SUPP=B.SUPP WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, EscapeSqlText(frmPembayaran.txtToko.Text), sToko) & "' AND ", "") & " A.SUPP='" & EscapeSqlText(txtSupp.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Received returns, same shape as the purchase branch.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TTERIMARETURA A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, EscapeSqlText(frmPembayaran.txtToko.Text), sToko) & "' AND ", "") & " A.SUPP='" & EscapeSqlText(txtSupp.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            ' Drops only documents whose balance is exactly zero, so negative balances still reach
            ' the grid.
            sSQL = sSQL & ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf

            ExecuteSQL(sSQL)

            ' The grid mode must be set before ShowDialog, since the same grid form serves other
            ' payment types.
            frmGridFaktur.fKeuangan = frmGridFaktur.eKeuangan.TPEMBAYARANB
            frmGridFaktur.ShowDialog()
        Catch ex As Exception
            ' Any failure in the delete, insert or dialog is reported and ends the handler.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtNoGiro_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNoGiro.ButtonClick
        ' Lists giros with JFORM '0' whose due date is today or later, with SISA = NOMINAL minus
        ' all BAYAR recorded against that giro; a giro of 5,000,000 with 2,000,000 paid shows SISA
        ' 3,000,000, and fully used giros are hidden. The Enter and F1 paths build the same query.
        sSQL = "SELECT T3.* FROM(SELECT T1.*,(T1.NOMINAL-IFNULL(T2.BAYAR,0)) AS SISA FROM(" & vbCrLf
        sSQL = sSQL & "SELECT NO_GIRO,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(JTGL,'%d/%m/%Y') AS JTGL,BANK,NAMA,NOMINAL" & vbCrLf
        sSQL = sSQL & "FROM TGIRO WHERE JFORM='0' AND DATE(NOW())<=DATE(JTGL)" & vbCrLf
        sSQL = sSQL & ") T1 LEFT JOIN" & vbCrLf
        sSQL = sSQL & "(SELECT NO_GIRO,IFNULL(SUM(BAYAR),0) AS BAYAR FROM TPEMBAYARANB WHERE IFNULL(NO_GIRO,'')<>'' GROUP BY NO_GIRO) T2 ON T1.NO_GIRO=T2.NO_GIRO) T3 WHERE T3.SISA<>0" & vbCrLf
        ' Seven headers, widths and flags, one per column of T3.*; the code uses sValues(0) as the
        ' giro number.
        If ShowPrompt("Prompt Giro", sSQL, "TGIRO", {"No Giro", "Tgl.", "Jtp.", "Bank", "Pemilik", "Nominal", "Sisa"}, False, New String() {}, {150, 100, 100, 100, 150, 150, 150}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtNoGiro.Text = sValues(0)
        End If
    End Sub

    Private Sub txtNoGiro_EditValueChanged(sender As Object, e As EventArgs) Handles txtNoGiro.EditValueChanged
        ' The same JFORM and due-date filter as the prompt, so a giro number typed by hand that
        ' falls outside it shows 0 instead of a balance.
        If bValidFieldValue("TGIRO", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "' AND JFORM='0' AND DATE(NOW())<=DATE(JTGL)") Then
            txtNominalGiro.Value = CDbl(GetFieldValue("TGIRO", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "'", "NOMINAL", ""))
            Dim sum As Double = GetFieldValue("TPEMBAYARANB", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "'", "IFNULL(SUM(BAYAR),0)", "")
            ' Remaining giro value after earlier payments, the same SISA the prompt shows.
            txtNominalGiro.Value = txtNominalGiro.Value - sum
        Else
            txtNominalGiro.Value = 0
        End If
    End Sub

    Private Sub txtNoGiro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNoGiro.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown giro opens the prompt; an existing one moves on to the
            ' down payment. This check tests existence only, not JFORM or due date.
            If txtNoGiro.Text = "" Or Not bValidFieldValue("TGIRO", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "'") Then
                sSQL = "SELECT T3.* FROM(SELECT T1.*,(T1.NOMINAL-IFNULL(T2.BAYAR,0)) AS SISA FROM(" & vbCrLf
                sSQL = sSQL & "SELECT NO_GIRO,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(JTGL,'%d/%m/%Y') AS JTGL,BANK,NAMA,NOMINAL" & vbCrLf
                sSQL = sSQL & "FROM TGIRO WHERE JFORM='0' AND DATE(NOW())<=DATE(JTGL)" & vbCrLf
                sSQL = sSQL & ") T1 LEFT JOIN" & vbCrLf
                sSQL = sSQL & "(SELECT NO_GIRO,IFNULL(SUM(BAYAR),0) AS BAYAR FROM TPEMBAYARANB WHERE IFNULL(NO_GIRO,'')<>'' GROUP BY NO_GIRO) T2 ON T1.NO_GIRO=T2.NO_GIRO) T3 WHERE T3.SISA<>0" & vbCrLf
                If ShowPrompt("Prompt Giro", sSQL, "TGIRO", {"No Giro", "Tgl.", "Jtp.", "Bank", "Pemilik", "Nominal", "Sisa"}, False, New String() {}, {150, 100, 100, 100, 150, 150, 150}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtNoGiro.Text = sValues(0)
                End If
            Else
                txtFakturUM.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, whatever is typed.
            sSQL = "SELECT T3.* FROM(SELECT T1.*,(T1.NOMINAL-IFNULL(T2.BAYAR,0)) AS SISA FROM(" & vbCrLf
            sSQL = sSQL & "SELECT NO_GIRO,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(JTGL,'%d/%m/%Y') AS JTGL,BANK,NAMA,NOMINAL" & vbCrLf
            sSQL = sSQL & "FROM TGIRO WHERE JFORM='0' AND DATE(NOW())<=DATE(JTGL)" & vbCrLf
            sSQL = sSQL & ") T1 LEFT JOIN" & vbCrLf
            sSQL = sSQL & "(SELECT NO_GIRO,IFNULL(SUM(BAYAR),0) AS BAYAR FROM TPEMBAYARANB WHERE IFNULL(NO_GIRO,'')<>'' GROUP BY NO_GIRO) T2 ON T1.NO_GIRO=T2.NO_GIRO) T3 WHERE T3.SISA<>0" & vbCrLf
            If ShowPrompt("Prompt Giro", sSQL, "TGIRO", {"No Giro", "Tgl.", "Jtp.", "Bank", "Pemilik", "Nominal", "Sisa"}, False, New String() {}, {150, 100, 100, 100, 150, 150, 150}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtNoGiro.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFakturUM_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturUM.ButtonClick
        ' Down payments of the current supplier, with SALDO the original NILAI and NILAI
        ' recomputed as what remains after payments whose UANG_MUKA names it; only positive
        ' remainders appear. The inner joins leave out any down payment without a matching
        ' supplier or payment-type row.
        sSQL = "SELECT * FROM(SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS SUPP,C.NAMA,A.NILAI AS SALDO,(A.NILAI - IFNULL(SUM(D.BAYAR),0)) AS NILAI FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE LEFT JOIN TPEMBAYARANB D ON A.NO_FAKTUR=D.UANG_MUKA WHERE A.SUPP='" & EscapeSqlText(txtSupp.Text) & "' GROUP BY A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,C.NAMA,A.NILAI ) TA WHERE TA.NILAI>0 "
        If ShowPrompt("Prompt Uang Muka Pembelian", sSQL, "TUMBELI", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cara Bayar", "Saldo", "Sisa Saldo"}, IIf(Not bAdaToko, False, True), {"NO_FAKTUR DESC"}, {150, 100, 100, 200, 120, 120, 120}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFakturUM.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFakturUM_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFakturUM.KeyDown
        ' Enter only moves to the remarks field; it does not check or look up the down payment.
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM(SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS SUPP,C.NAMA,A.NILAI AS SALDO,(A.NILAI - IFNULL(SUM(D.BAYAR),0)) AS NILAI FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE LEFT JOIN TPEMBAYARANB D ON A.NO_FAKTUR=D.UANG_MUKA WHERE A.SUPP='" & EscapeSqlText(txtSupp.Text) & "' GROUP BY A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,C.NAMA,A.NILAI ) TA WHERE TA.NILAI>0 "
            If ShowPrompt("Prompt Uang Muka Pembelian", sSQL, "TUMBELI", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cara Bayar", "Saldo", "Sisa Saldo"}, IIf(Not bAdaToko, False, True), {"NO_FAKTUR DESC"}, {150, 100, 100, 200, 120, 120, 120}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFakturUM.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Remaining down payment = TUMBELI.NILAI minus BAYAR already drawn against it; any exception
    ''' from the lookups or the CDbl conversion sets it to 0 and shows the message.
    ''' </summary>
    Private Sub txtFakturUM_EditValueChanged(sender As Object, e As EventArgs) Handles txtFakturUM.EditValueChanged
        Try
            If txtFakturUM.Text <> "" Then
                txtNominalUM.Value = CDbl(GetFieldValue("TUMBELI", "NO_FAKTUR='" & EscapeSqlText(txtFakturUM.Text) & "'", "NILAI", ""))
                Dim sum As Double = GetFieldValue("TPEMBAYARANB", "UANG_MUKA='" & EscapeSqlText(txtFakturUM.Text) & "'", "IFNULL(SUM(BAYAR),0)", "")
                txtNominalUM.Value = txtNominalUM.Value - sum
                ' While a down payment is set, the payment type cannot be edited: it is copied
                ' from the down payment as on leaving the field, which a pick need not do.
                txtTipeBayar.Properties.ReadOnly = True
                txtTipeBayar.Properties.Buttons(0).Visible = False
                ' Called directly so the payment type is copied even when the value changes
                ' without the field losing focus.
                txtFakturUM_LostFocus(sender, e)
            Else
                ' Clearing the down payment unlocks the payment type and shows its lookup button
                ' again.
                txtNominalUM.Value = 0
                txtTipeBayar.Properties.ReadOnly = False
                txtTipeBayar.Properties.Buttons(0).Visible = True
            End If
        Catch ex As Exception
            txtNominalUM.Value = 0
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtFakturPotNota_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturPotNota.ButtonClick
        ' Only the Full and Small versions may link a credit note; any other version gets a
        ' message and no prompt.
        Select Case sVersi
            Case eVersi.Full, eVersi.Small
            Case Else
                MsgBox("Hanya Full Version yang bisa link ke Transaksi Potong Nota di Retur Service.", vbInformation)
                Exit Sub
        End Select

        ' Credit notes of the current supplier with SALDO = TOTAL minus payments whose
        ' FAKTUR_POT_NOTA names them; IFNULL on TOTAL makes a missing total count as 0, and only
        ' positive balances are listed.
        sSQL = "SELECT T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(A.TOTAL,0)-IFNULL(SUM(C.BAYAR),0) AS SALDO "
        sSQL = sSQL & "FROM TPOTONGNOTA1A A "
        sSQL = sSQL & "LEFT JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA "
        sSQL = sSQL & "WHERE A.SUPP='" & EscapeSqlText(txtSupp.Text) & "' "
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL) T1 WHERE T1.SALDO>0 "
        If ShowPrompt("Prompt Potong Nota Supplier", sSQL, "TPOTONGNOTA1A", {"No. Faktur", "Ref", "Tanggal", "Saldo"}, True, {"BUKTI DESC"}, {150, 100, 100, 150}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFakturPotNota.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFakturPotNota_EditValueChanged(sender As Object, e As EventArgs) Handles txtFakturPotNota.EditValueChanged
        ' Unlike the giro check, no date or status filter applies; an unknown number shows 0.
        If bValidFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & EscapeSqlText(txtFakturPotNota.Text) & "'") Then
            txtSaldoPotNota.Value = CDbl(GetFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & EscapeSqlText(txtFakturPotNota.Text) & "'", "TOTAL", ""))
            Dim sum As Double = GetFieldValue("TPEMBAYARANB", "FAKTUR_POT_NOTA='" & EscapeSqlText(txtFakturPotNota.Text) & "'", "IFNULL(SUM(BAYAR),0)", "")
            txtSaldoPotNota.Value = txtSaldoPotNota.Value - sum
        Else
            txtSaldoPotNota.Value = 0
        End If
    End Sub

    Private Sub txtFakturPotNota_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFakturPotNota.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty field opens the prompt in Full and Small; other versions skip to
            ' the remarks without the message the button and F1 show. A non-empty value moves on
            ' without being checked here.
            If txtFakturPotNota.Text = "" Then
                Select Case sVersi
                    Case eVersi.Full, eVersi.Small
                    Case Else
                        txtKet.Focus()
                        Exit Sub
                End Select

                sSQL = "SELECT T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(A.TOTAL,0)-IFNULL(SUM(C.BAYAR),0) AS SALDO "
                sSQL = sSQL & "FROM TPOTONGNOTA1A A "
                sSQL = sSQL & "LEFT JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA "
                sSQL = sSQL & "WHERE A.SUPP='" & EscapeSqlText(txtSupp.Text) & "' "
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL) T1 WHERE T1.SALDO>0 "
                If ShowPrompt("Prompt Potong Nota Supplier", sSQL, "TPOTONGNOTA1A", {"No. Faktur", "Ref", "Tanggal", "Saldo"}, True, {"BUKTI DESC"}, {150, 100, 100, 150}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtFakturPotNota.Text = sValues(0)
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same version gate as the button.
            Select Case sVersi
                Case eVersi.Full, eVersi.Small
                Case Else
                    MsgBox("Hanya Full Version yang bisa link ke Transaksi Potong Nota di Retur Service.", vbInformation)
                    Exit Sub
            End Select

            sSQL = "SELECT T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(A.TOTAL,0)-IFNULL(SUM(C.BAYAR),0) AS SALDO "
            sSQL = sSQL & "FROM TPOTONGNOTA1A A "
            sSQL = sSQL & "LEFT JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA "
            sSQL = sSQL & "WHERE A.SUPP='" & EscapeSqlText(txtSupp.Text) & "' "
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL) T1 WHERE T1.SALDO>0 "
            If ShowPrompt("Prompt Potong Nota Supplier", sSQL, "TPOTONGNOTA1A", {"No. Faktur", "Ref", "Tanggal", "Saldo"}, True, {"BUKTI DESC"}, {150, 100, 100, 150}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFakturPotNota.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_LostFocus(sender As Object, e As EventArgs) Handles txtTipeBayar.LostFocus
        ' Refreshes the balance shown for whatever payment type the field now holds.
        txtSaldoTipeBayar.Value = GetSaldoTipeBayar(txtTipeBayar.Text)
    End Sub

    ''' <summary>
    ''' A down payment that exists sets the payment type from its TIPE_BAYAR and locks it. An
    ''' unknown or empty one unlocks the field, but any code already copied there stays.
    ''' </summary>
    Private Sub txtFakturUM_LostFocus(sender As Object, e As EventArgs) Handles txtFakturUM.LostFocus
        If txtFakturUM.Text <> "" Then
            If bValidFieldValue("TUMBELI", "NO_FAKTUR='" & EscapeSqlText(txtFakturUM.Text) & "'") Then
                txtTipeBayar.Text = GetFieldValue("TUMBELI", "NO_FAKTUR='" & EscapeSqlText(txtFakturUM.Text) & "'", "TIPE_BAYAR", "").ToString
                ' Shows 0 rather than calling GetSaldoTipeBayar as txtTipeBayar_LostFocus does.
                txtSaldoTipeBayar.Value = 0
                txtTipeBayar.Properties.ReadOnly = True
                txtTipeBayar.Properties.Buttons(0).Visible = False
            Else
                txtTipeBayar.Properties.ReadOnly = False
                txtTipeBayar.Properties.Buttons(0).Visible = True
            End If
        Else
            txtTipeBayar.Properties.ReadOnly = False
            txtTipeBayar.Properties.Buttons(0).Visible = True
        End If
    End Sub
#End Region
End Class
