' Handles the down-payment and credit-note fields of a receipt detail form. F1, Enter or the field
' button builds a query in sSQL and opens ShowPrompt, which lists the customer's down payments or
' credit notes that still have an open balance. The picked number comes back in sValues(0) and is
' written into the field. That raises EditValueChanged, which recomputes the remaining balance as
' the original amount minus all BAYAR already recorded against that number in TPENERIMAANB. For
' down payments, the payment type is also copied from the down-payment record and its field
' locked. Credit-note lookups run only for the Enterprise and Franchise editions.
Imports BELREVEX
Partial Public Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter only moves focus to txtKet; F1 opens the lookup of down payments for the customer in
    ''' txtPelanggan.
    ''' </summary>
    Private Sub txtFakturUM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFakturUM.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM(" & vbCrLf
            ' The LEFT JOIN plus IFNULL keeps unused down payments at their full amount. For
            ' example, NILAI 1,000,000 with payments of 300,000 and 200,000 gives NILAI 500,000.
            sSQL += "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.PELANGGAN,TA.TIPE_BAYAR,TA.SALDO,(TA.SALDO - IFNULL(SUM(TB.BAYAR),0)) AS NILAI FROM(" & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN,A.TIPE_BAYAR,A.NILAI As SALDO" & vbCrLf
            sSQL += "FROM TUMJUAL A" & vbCrLf
            sSQL += "WHERE A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
            sSQL += ") TA" & vbCrLf
            sSQL += "LEFT JOIN" & vbCrLf
            sSQL += "(SELECT UANG_MUKA, BAYAR FROM TPENERIMAANB WHERE UANG_MUKA<>'' AND PELANGGAN='" & SqlText(txtPelanggan.Text) & "'" & vbCrLf
            sSQL += ") TB ON TA.NO_FAKTUR=TB.UANG_MUKA" & vbCrLf
            sSQL += "GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.PELANGGAN,TA.TIPE_BAYAR,TA.SALDO" & vbCrLf
            ' Down payments with nothing left (NILAI 0 or below) are dropped from the list.
            sSQL += ") T1 WHERE T1.NILAI>0" & vbCrLf
            ' The fifth argument evaluates to just the value of bAdaToko.
            If ShowPrompt("Prompt Uang Muka Penjualan", sSQL, "TUMJUAL", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cara Bayar", "Saldo", "Sisa Saldo"}, CBool(IIf(Not bAdaToko, False, True)),
                {"NO_FAKTUR DESC"}, {150, 100, 100, 200, 120, 120, 120}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                ' Setting the text raises EditValueChanged, which loads the remaining amount and
                ' fills and locks the payment type.
                txtFakturUM.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFakturUM_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFakturUM.EditValueChanged
        Try
            ' The record is looked up again here rather than trusting the prompt, so typed numbers
            ' follow the same path as picked ones.
            If bValidFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlText(txtFakturUM.Text) & "'") Then

                txtNominalUM.Value = CDbl(GetFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlText(txtFakturUM.Text) & "'", "NILAI", ""))
                ' This repeats the remaining-balance rule of the prompt query. An amount of
                ' 1,000,000 with 500,000 already paid leaves 500,000 in txtNominalUM.
                Dim iSaldoNota As Double = CDbl(GetFieldValue("TPENERIMAANB", "UANG_MUKA='" & SqlText(txtFakturUM.Text) & "'", "IFNULL(SUM(BAYAR),0)", ""))
                txtNominalUM.Value = CDbl(txtNominalUM.Value) - iSaldoNota

                ' Once a down payment is chosen, the payment type is locked and its picker button
                ' is hidden; the type is filled as on leaving the field, which a pick need not do.
                txtTipeBayar.Properties.ReadOnly = True
                txtTipeBayar.Properties.Buttons(0).Visible = False
                txtFakturUM_LostFocus(sender, e)
            Else
                ' An empty or unknown number resets the amount to 0 and unlocks the payment type.
                txtNominalUM.Value = 0
                txtTipeBayar.Properties.ReadOnly = False
                txtTipeBayar.Properties.Buttons(0).Visible = True
            End If

        Catch ex As Exception
            ' Any failure in the lookups or the CDbl conversions zeroes the amount and reports the
            ' message. The lock state of txtTipeBayar is left as it was.
            txtNominalUM.Value = 0
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub txtFakturPotNota_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturPotNota.ButtonClick
        ' The empty Case lets Enterprise and Franchise fall through to the lookup. Every other
        ' edition gets the message and stops here.
        Select Case sVersi
            Case eVersi.Enterprise, eVersi.Franchise
            Case Else
                MsgBox("Hanya Full Version yang bisa link ke Transaksi Potong Nota di Retur Service.", MsgBoxStyle.Information)
                Exit Sub
        End Select

        ' Same balance rule as for down payments, computed in one grouped join over
        ' TPOTONGNOTA2A.TOTAL. TGL is formatted as day/month/year for display, and only notes with
        ' SALDO above 0 are listed.
        sSQL = "SELECT T1.* FROM(" &
            "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(A.TOTAL,0)-IFNULL(SUM(C.BAYAR),0) AS SALDO " &
            "FROM TPOTONGNOTA2A A " &
            "LEFT JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA " &
            "WHERE A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " &
            "GROUP BY A.NO_FAKTUR,A.REF,A.TGL) T1 WHERE T1.SALDO>0 "
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", {"No. Faktur", "Ref", "Tanggal", "Saldo"}, True,
            {"BUKTI DESC"}, {150, 100, 100, 150}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            ' Writing BUKTI, which is the aliased NO_FAKTUR, raises EditValueChanged, and that
            ' fills txtSaldoPotNota.
            txtFakturPotNota.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFakturPotNota_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFakturPotNota.EditValueChanged
        If bValidFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & SqlText(txtFakturPotNota.Text) & "'") Then
            ' A note with TOTAL 750,000 and 250,000 already received against it shows 500,000.
            txtSaldoPotNota.Value = CDbl(GetFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & SqlText(txtFakturPotNota.Text) & "'", "TOTAL", ""))
            Dim iSaldoNota As Double = CDbl(GetFieldValue("TPENERIMAANB", "FAKTUR_POT_NOTA='" & SqlText(txtFakturPotNota.Text) & "'",
                                                        "IFNULL(SUM(BAYAR),0)", ""))
            txtSaldoPotNota.Value = CDbl(txtSaldoPotNota.Value) - iSaldoNota
        Else
            ' An empty or unknown note number shows a balance of 0.
            txtSaldoPotNota.Value = 0
        End If
    End Sub

    Private Sub txtFakturPotNota_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFakturPotNota.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' On an empty field, Enter opens the lookup in the full editions and otherwise just
            ' moves on. On a filled field, Enter moves to txtKet.
            If txtFakturPotNota.Text = "" Then
                Select Case sVersi
                    Case eVersi.Enterprise, eVersi.Franchise
                    Case Else
                        txtKet.Focus()
                        Exit Sub
                End Select

                sSQL = "SELECT T1.* FROM(" &
                    "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(A.TOTAL,0)-IFNULL(SUM(C.BAYAR),0) AS SALDO " &
                    "FROM TPOTONGNOTA2A A " &
                    "LEFT JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA " &
                    "WHERE A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " &
                    "GROUP BY A.NO_FAKTUR,A.REF,A.TGL) T1 WHERE T1.SALDO>0 "
                If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", {"No. Faktur", "Ref", "Tanggal", "Saldo"}, True,
                        {"BUKTI DESC"}, {150, 100, 100, 150}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                    txtFakturPotNota.Text = sValues(0)
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 behaves like the field button: the edition check first, then the same prompt.
            Select Case sVersi
                Case eVersi.Enterprise, eVersi.Franchise
                Case Else
                    MsgBox("Hanya Full Version yang bisa link ke Transaksi Potong Nota di Retur Service.", MsgBoxStyle.Information)
                    Exit Sub
            End Select

            sSQL = "SELECT T1.* FROM(" &
                "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(A.TOTAL,0)-IFNULL(SUM(C.BAYAR),0) AS SALDO " &
                "FROM TPOTONGNOTA2A A " &
                "LEFT JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA " &
                "WHERE A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " &
                "GROUP BY A.NO_FAKTUR,A.REF,A.TGL) T1 WHERE T1.SALDO>0 "
            If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", {"No. Faktur", "Ref", "Tanggal", "Saldo"}, True,
                    {"BUKTI DESC"}, {150, 100, 100, 150}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtFakturPotNota.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFakturUM_LostFocus(sender As Object, e As EventArgs) Handles txtFakturUM.LostFocus
        ' An empty field, or one with no matching down payment, unlocks the payment type and shows
        ' its picker button again.
        If txtFakturUM.Text <> "" Then
            If bValidFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlText(txtFakturUM.Text) & "'") Then
                ' TIPE_BAYAR is copied as text from the down-payment record, so the receipt uses
                ' the same payment type as the down payment.
                txtTipeBayar.Text = GetFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlText(txtFakturUM.Text) & "'", "TIPE_BAYAR", "").ToString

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
End Class
