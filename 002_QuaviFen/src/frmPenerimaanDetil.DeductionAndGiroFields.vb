' Handles keyboard navigation, lookup prompts and derived amounts for the payment-type, deduction,
' giro and down-payment fields of the receipt detail form. Pressing Enter moves focus along a
' fixed chain of fields: payment type, then a giro or other branch, then the deduction fields,
' payment and cost, and finally SimpanData. The five deduction editors feed txtDisc. The invoice
' button fills LGRIDFAKTUR with the customer's outstanding documents under this form's RANDOM_ID
' and then opens frmGridFaktur. Lookups share the class-level sSQL string and read the chosen row
' from sValues after ShowPrompt returns True.
Imports BELREVEX.CELLULAR

Partial Public Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

#Region "TAMBAHAN"
    ''' <summary>
    ''' When the field is editable, Enter on an empty or unknown code opens the payment-type prompt.
    ''' Enter on a known code moves focus according to that type's TIPE: "3" goes to the giro
    ''' number, "5" goes to txtFakturPotNota, and anything else goes to txtFakturUM. F1 always opens
    ''' the prompt.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        ' A read-only field ignores every key, so neither the prompt nor the focus routing can
        ' change a locked payment type.
        If txtTipeBayar.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both operands, so the existence lookup also runs when the text is
            ' empty; the prompt opens in either case.
            If (txtTipeBayar.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSqlText(txtTipeBayar.Text) & "'") = False) Then
                ' The LEFT JOIN with "B.KODE IS NULL" keeps only payment types that have no
                ' MLOGIN_TIPEBAYAR row for sUserName, so types listed there for the current user
                ' are hidden. The query selects NAMA then KODE, which is why the code is read from
                ' sValues(1).
                If ShowPrompt("Prompt Tipe Bayar",
                        "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " &
                        "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSqlText(sUserName) & "' " &
                        "WHERE B.KODE IS NULL",
                    "MTIPEBAYAR",
                    functions.str2str1d("Nama", "Kode"),
                    False, functions.str2str1d("KODE"),
                    functions.int2int1d(300, 100),
                    functions.bool2bool1d(True, True)) = True Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                ' TIPE is looked up again for the ElseIf branch, so a code whose type is not "3"
                ' costs two queries.
                If GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSqlText(txtTipeBayar.Text) & "'", "TIPE").ToString = "3" Then
                    txtNoGiro.Focus()
                ElseIf GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSqlText(txtTipeBayar.Text) & "'", "TIPE").ToString = "5" Then
                    txtFakturPotNota.Focus()
                Else
                    txtFakturUM.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar",
                        "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " &
                        "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSqlText(sUserName) & "' " &
                        "WHERE B.KODE IS NULL",
                    "MTIPEBAYAR",
                    functions.str2str1d("Nama", "Kode"),
                    False, functions.str2str1d("KODE"),
                    functions.int2int1d(300, 100),
                    functions.bool2bool1d(True, True)) = True Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the note field starts the deduction chain.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotHarga.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Up and Down are marked handled in this and every later numeric field, so the arrow keys do
    ''' nothing instead of running the editor's own handling. Enter steps through PotHarga,
    ''' PotRetur, PotRefund, PotBB, PotOngKirim, Bayar and Biaya in that order.
    ''' </summary>
    Private Sub txtPotHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPotHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotRetur.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtPotRetur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPotRetur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotRefund.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtPotRefund_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPotRefund.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotBB.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtPotBB_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPotBB.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotOngKirim.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtPotOngKirim_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPotOngKirim.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBayar.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' txtDisc sits outside the chain of deductions; Enter here jumps straight to the payment
    ''' amount.
    ''' </summary>
    Private Sub txtDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBayar.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBiaya.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter in the last field saves the row, so the Enter chain doubles as the save path.
    ''' </summary>
    Private Sub txtBiaya_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBiaya.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpanData()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Each of the five deduction handlers rebuilds txtDisc from all five values rather than adding
    ''' a change, so the order of edits never matters. For example, 10000 + 2500 + 0 + 0 + 1500
    ''' gives a discount of 14000.
    ''' </summary>
    Private Sub txtPotHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtPotHarga.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub
    Private Sub txtPotRetur_EditValueChanged(sender As Object, e As EventArgs) Handles txtPotRetur.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub
    Private Sub txtPotRefund_EditValueChanged(sender As Object, e As EventArgs) Handles txtPotRefund.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub
    Private Sub txtPotBB_EditValueChanged(sender As Object, e As EventArgs) Handles txtPotBB.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub
    Private Sub txtPotOngKirim_EditValueChanged(sender As Object, e As EventArgs) Handles txtPotOngKirim.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub
    ''' <summary>
    ''' A valid customer is required before the outstanding documents are loaded. An empty or
    ''' unknown code shows a message and returns focus to txtPelanggan without touching LGRIDFAKTUR.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If txtPelanggan.Text = "" Then
            MsgBox("Pilih Pelanggan dahulu", MsgBoxStyle.Information)
            txtPelanggan.Focus()
        Else
            If bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSqlText(txtPelanggan.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom pelanggan", MsgBoxStyle.Information)
                txtPelanggan.Focus()
            Else
                Try
                    ' Rows left from an earlier click under the same RANDOM_ID are removed first,
                    ' so repeated clicks do not duplicate invoices in the grid.
                    ExecuteSQL("DELETE FROM LGRIDFAKTUR WHERE RANDOM_ID='" & RANDOM_ID & "'")
                    sSQL = "INSERT INTO LGRIDFAKTUR(NO_FAKTUR,REF,TGL,JTGL,SALDO,BAYAR,CENTANG,RANDOM_ID)" & vbCrLf
                    ' SALDO and BAYAR both start at the outstanding amount
                    ' (NETTO-DISC)-BAYAR+BIAYA, with CENTANG 0. For example, NETTO 1000000, DISC
                    ' 50000, paid 400000 and cost 10000 give 560000.
                    sSQL &= "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS BAYAR,0 AS CENTANG,'" & RANDOM_ID & "' AS RANDOM_ID FROM (" & vbCrLf

                    ' Sales invoices are listed with the receipts already recorded against them in
                    ' TPENERIMAANB, and IFNULL makes an unpaid invoice sum to 0. The branch filter
                    ' is added only when bMultiToko is set; it uses the parent form's store when
                    ' bAdaToko is set and sToko otherwise.
                    sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & EscapeSqlText(CStr(IIf(bAdaToko = True, frmPenerimaan.txtToko.Text, sToko))) & "' AND ", "") & " A.PELANGGAN='" & EscapeSqlText(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf

                    ' Opening receivables put SALDO in the position of NETTO. UNION ALL takes
                    ' column names from the first SELECT, so the outer query reads the value as
                    ' TBA.NETTO.
                    sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TPIUTANGDAGANGAWAL A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & EscapeSqlText(CStr(IIf(bAdaToko = True, frmPenerimaan.txtToko.Text, sToko))) & "' AND ", "") & " A.PELANGGAN='" & EscapeSqlText(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf

                    ' Return-replacement documents use the same shape and branch filter as sales
                    ' invoices.
                    sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TGANTIRETURA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko = True, "A.CABANG='" & EscapeSqlText(CStr(IIf(bAdaToko = True, frmPenerimaan.txtToko.Text, sToko))) & "' AND ", "") & " A.PELANGGAN='" & EscapeSqlText(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf

                    ' POS sales count only when STATUS is 'BAYAR', using TOTAL_HARGA-TOTAL_BAYAR
                    ' as the amount. They get an empty REF and use TGL as the due date, and they
                    ' have no branch filter.
                    sSQL &= "SELECT A.INV AS NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TPOSA A LEFT JOIN TPENERIMAANB B ON A.INV=B.NO_FAKTUR WHERE A.STATUS='BAYAR' AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL &= "GROUP BY A.INV,A.TGL,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf


                    ' Only the JASA and SERVICE versions add service-return documents, and those
                    ' always carry DISC 0.
                    Select Case sVersi
                        Case eVersi.JASA, eVersi.SERVICE
                            sSQL &= "UNION ALL" & vbCrLf
                            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,0 AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM tpengembalianservicea A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & EscapeSqlText(txtPelanggan.Text) & "'" & vbCrLf
                            sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
                    End Select
                    ' Documents whose balance is exactly zero are dropped; negative balances still
                    ' pass through to the grid.
                    sSQL &= ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf
                    ExecuteSQL(sSQL)


                    ' fKeuangan is set before ShowDialog so that frmGridFaktur knows it is
                    ' selecting rows for TPENERIMAANB.
                    frmGridFaktur.fKeuangan = frmGridFaktur.eKeuangan.TPENERIMAANB
                    frmGridFaktur.ShowDialog()
                Catch ex As Exception
                    ' Any failure, whether in the DELETE, the INSERT or the dialog, shows only the
                    ' message. Rows already deleted stay deleted.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)

                End Try

            End If
        End If
    End Sub
    Private Sub txtNoGiro_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNoGiro.ButtonClick
        ' Giros qualify when JFORM is '1', STATUS is 'PENCAIRAN' and the due date is today or
        ' later. SISA is NILAI_CAIR minus all BAYAR already recorded with that giro number, and
        ' fully used giros are excluded. The same query is repeated in txtNoGiro_KeyDown, so
        ' changes must be made in all three places.
        sSQL = "SELECT T3.* FROM(SELECT T1.*,(T1.NILAI_CAIR-IFNULL(T2.BAYAR,0)) AS SISA FROM(" & vbCrLf
        sSQL &= "SELECT NO_GIRO,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(JTGL,'%d/%m/%Y') AS JTGL,BANK,NAMA,NILAI_CAIR" & vbCrLf
        sSQL &= "FROM TGIRO WHERE JFORM='1' AND STATUS='PENCAIRAN' AND DATE(NOW())<=DATE(JTGL)" & vbCrLf
        sSQL &= ") T1 LEFT JOIN" & vbCrLf
        sSQL &= "(SELECT NO_GIRO,IFNULL(SUM(BAYAR),0) AS BAYAR FROM TPENERIMAANB WHERE IFNULL(NO_GIRO,'')<>'' GROUP BY NO_GIRO) T2 ON T1.NO_GIRO=T2.NO_GIRO) T3 WHERE T3.SISA<>0" & vbCrLf
        If ShowPrompt("Prompt Giro",
                      sSQL,
                    "TGIRO",
                    functions.str2str1d("No Giro", "Tgl.", "Jtp.", "Bank", "Pemilik", "Nominal", "Sisa"),
                    False, functions.str2str1d(),
                    functions.int2int1d(150, 100, 100, 100, 150, 150, 150),
                    functions.bool2bool1d(True, True, True, True, True, True, True)) = True Then
            ' Column 0 of the chosen row is NO_GIRO.
            txtNoGiro.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' txtNominalGiro shows what is left on a giro that still qualifies. For example, NILAI_CAIR
    ''' 5000000 with 3000000 already paid shows 2000000. A giro that is unknown, expired or not in
    ''' 'PENCAIRAN' shows 0.
    ''' </summary>
    Private Sub txtNoGiro_EditValueChanged(sender As Object, e As EventArgs) Handles txtNoGiro.EditValueChanged
        If bValidFieldValue("TGIRO", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "' AND JFORM='1' AND STATUS='PENCAIRAN' AND DATE(NOW())<=DATE(JTGL)") = True Then
            txtNominalGiro.Value = CDbl(GetFieldValue("TGIRO", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "'", "NILAI_CAIR"))
            ' The aggregate expression is passed as the field to read, and IFNULL returns 0 when
            ' no receipt uses this giro yet.
            Dim nBayar As Double = GetFieldValue("TPENERIMAANB", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "'", "IFNULL(SUM(BAYAR),0)")
            txtNominalGiro.Value = txtNominalGiro.Value - nBayar
        Else
            txtNominalGiro.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Enter on an empty or unknown giro number opens the same qualifying-giro prompt, while a
    ''' number that exists moves on to the down-payment field. Existence is the only thing checked
    ''' here; status and due date show up only through txtNominalGiro. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtNoGiro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNoGiro.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (txtNoGiro.Text = "" Or bValidFieldValue("TGIRO", "NO_GIRO='" & EscapeSqlText(txtNoGiro.Text) & "'") = False) Then
                sSQL = "SELECT T3.* FROM(SELECT T1.*,(T1.NILAI_CAIR-IFNULL(T2.BAYAR,0)) AS SISA FROM(" & vbCrLf
                sSQL &= "SELECT NO_GIRO,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(JTGL,'%d/%m/%Y') AS JTGL,BANK,NAMA,NILAI_CAIR" & vbCrLf
                sSQL &= "FROM TGIRO WHERE JFORM='1' AND STATUS='PENCAIRAN' AND DATE(NOW())<=DATE(JTGL)" & vbCrLf
                sSQL &= ") T1 LEFT JOIN" & vbCrLf
                sSQL &= "(SELECT NO_GIRO,IFNULL(SUM(BAYAR),0) AS BAYAR FROM TPENERIMAANB WHERE IFNULL(NO_GIRO,'')<>'' GROUP BY NO_GIRO) T2 ON T1.NO_GIRO=T2.NO_GIRO) T3 WHERE T3.SISA<>0" & vbCrLf
                If ShowPrompt("Prompt Giro",
                              sSQL,
                            "TGIRO",
                            functions.str2str1d("No Giro", "Tgl.", "Jtp.", "Bank", "Pemilik", "Nominal", "Sisa"),
                            False, functions.str2str1d(),
                            functions.int2int1d(150, 100, 100, 100, 150, 150, 150),
                            functions.bool2bool1d(True, True, True, True, True, True, True)) = True Then
                    txtNoGiro.Text = sValues(0)
                End If
            Else
                txtFakturUM.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT T3.* FROM(SELECT T1.*,(T1.NILAI_CAIR-IFNULL(T2.BAYAR,0)) AS SISA FROM(" & vbCrLf
            sSQL &= "SELECT NO_GIRO,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(JTGL,'%d/%m/%Y') AS JTGL,BANK,NAMA,NILAI_CAIR" & vbCrLf
            sSQL &= "FROM TGIRO WHERE JFORM='1' AND STATUS='PENCAIRAN' AND DATE(NOW())<=DATE(JTGL)" & vbCrLf
            sSQL &= ") T1 LEFT JOIN" & vbCrLf
            sSQL &= "(SELECT NO_GIRO,IFNULL(SUM(BAYAR),0) AS BAYAR FROM TPENERIMAANB WHERE IFNULL(NO_GIRO,'')<>'' GROUP BY NO_GIRO) T2 ON T1.NO_GIRO=T2.NO_GIRO) T3 WHERE T3.SISA<>0" & vbCrLf
            If ShowPrompt("Prompt Giro",
                          sSQL,
                        "TGIRO",
                        functions.str2str1d("No Giro", "Tgl.", "Jtp.", "Bank", "Pemilik", "Nominal", "Sisa"),
                        False, functions.str2str1d(),
                        functions.int2int1d(150, 100, 100, 100, 150, 150, 150),
                        functions.bool2bool1d(True, True, True, True, True, True, True)) = True Then
                txtNoGiro.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists the customer's down payments from TUMJUAL that still have a positive remainder. The
    ''' remainder NILAI is SALDO minus every TPENERIMAANB payment whose UANG_MUKA names that
    ''' document. For example, SALDO 2000000 with 750000 used leaves 1250000. Rows are sorted by
    ''' NO_FAKTUR descending, and column 0 is the document number.
    ''' </summary>
    Private Sub txtFakturUM_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturUM.ButtonClick
        sSQL = "SELECT * FROM(" & vbCrLf
        sSQL &= "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.PELANGGAN,TA.TIPE_BAYAR,TA.SALDO,(TA.SALDO - IFNULL(SUM(TB.BAYAR),0)) AS NILAI FROM(" & vbCrLf
        sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN,A.TIPE_BAYAR,A.NILAI As SALDO" & vbCrLf
        sSQL &= "FROM TUMJUAL A" & vbCrLf
        sSQL &= "WHERE A.PELANGGAN='" & EscapeSqlText(txtPelanggan.Text) & "' " & vbCrLf
        sSQL &= ") TA" & vbCrLf
        sSQL &= "LEFT JOIN" & vbCrLf
        sSQL &= "(SELECT UANG_MUKA, BAYAR FROM TPENERIMAANB WHERE UANG_MUKA<>'' AND PELANGGAN='" & EscapeSqlText(txtPelanggan.Text) & "'" & vbCrLf
        sSQL &= ") TB ON TA.NO_FAKTUR=TB.UANG_MUKA" & vbCrLf
        sSQL &= "GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.PELANGGAN,TA.TIPE_BAYAR,TA.SALDO" & vbCrLf
        sSQL &= ") T1 WHERE T1.NILAI>0" & vbCrLf
        If ShowPrompt("Prompt Uang Muka Penjualan",
                            sSQL, "TUMJUAL",
                            functions.str2str1d("No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cara Bayar", "Saldo", "Sisa Saldo"),
                            IIf(bAdaToko = False, False, True), functions.str2str1d("NO_FAKTUR DESC"),
                            functions.int2int1d(150, 100, 100, 200, 120, 120, 120),
                            functions.bool2bool1d(True, True, True, True, True, True, True)) Then
            txtFakturUM.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Turns a null value into an empty string and escapes it with MySqlHelper so it can sit inside
    ''' the single-quoted literals that every query in this class builds by concatenation.
    ''' </summary>
    Private Shared Function EscapeSqlText(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

#End Region
End Class
