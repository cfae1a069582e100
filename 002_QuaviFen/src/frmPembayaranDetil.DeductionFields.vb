' Handles keyboard entry on the supplier payment-detail form: picking an invoice that still has an
' open balance, choosing a payment type, stepping through the deduction fields, and totaling those
' deductions. Invoice and payment-type lookups build MySQL text with user values escaped through
' SqlText, check the typed value with bValidFieldValue, and otherwise open ShowPrompt, then read
' the chosen row back from sValues. Enter moves focus along a fixed chain that ends with
' SimpanData on txtBiaya. Each of the five deduction fields resets txtDisc to their sum whenever
' it changes. The code relies on shared state kept elsewhere: sSQL, sValues, bMultiToko, bAdaToko,
' sToko, sVersi, sUserName and frmPembayaran.txtToko.
Imports BELREVEX.CELLULAR

Partial Public Class frmPembayaranDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used for every user value placed inside single-quoted MySQL literals in this form. Nothing
    ''' is turned into an empty string before escaping.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        ' Both Enter and F1 are ignored while the invoice box is read-only.
        If txtFaktur.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            ' The test is true when the box is empty or the number is found in none of TBELIA,
            ' THUTANGDAGANGAWAL, TTERIMARETURA or TTERIMARETUR2A. Each IIf returns its own lookup
            ' when that lookup is true, so the nested chain acts as an OR over the four tables. A
            ' number that is found skips the prompt and moves focus on to the payment type.
            If txtFaktur.Text = "" Or Not (IIf(bValidFieldValue("TBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"), bValidFieldValue("TBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"), IIf(bValidFieldValue("THUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"), bValidFieldValue("THUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"), IIf(bValidFieldValue("TTERIMARETURA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"), bValidFieldValue("TTERIMARETURA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"), bValidFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"))))) Then
                ' The balance is (NETTO - DISC) - BAYAR + BIAYA. For example, NETTO 1,000,000 with
                ' DISC 50,000, BAYAR 600,000 and BIAYA 10,000 gives 360,000.
                sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.NSUPPLIER,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
                ' LEFT JOIN plus IFNULL keeps invoices that have no TPEMBAYARANB rows, so their
                ' DISC, BAYAR and BIAYA are 0 and the balance equals NETTO. With bMultiToko set,
                ' rows are limited to one branch: frmPembayaran.txtToko when bAdaToko is true,
                ' otherwise sToko.
                sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "'" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' The SALDO column fills the NETTO position here. UNION ALL takes its column names
                ' from the first SELECT, so the outer TBA.NETTO reads this value for
                ' THUTANGDAGANGAWAL rows.
                sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "'" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "'" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
                ' TTERIMARETUR2A rows are listed only for these two versions. They reuse TGL as
                ' the due date and keep only rows with a positive NETTO.
                If sVersi = eVersi.Trading_ZENVENIA Or sVersi = eVersi.Trading_Telvatra Then
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "' AND A.NETTO>0" & vbCrLf
                    sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
                End If
                ' Rows with a zero balance are dropped. Negative balances still appear.
                sSQL &= ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf
                ' sValues holds the chosen row in select-list order, so index 0 is NO_FAKTUR and
                ' index 5 is SALDO.
                If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref.", "Supplier", "Tanggal", "Jatuh Tempo", "Saldo"}, True, New String() {"JTGL"}, New Integer() {150, 150, 150, 100, 150, 100}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtFaktur.Text = sValues(0)
                    txtSaldo.Value = CDbl(sValues(5))
                End If
            Else
                txtTipeBayar.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 builds the same invoice list as the Enter path, whatever is typed in the box. Any
            ' change to one query must be made to both.
            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.NSUPPLIER,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "'" & vbCrLf
            sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "'" & vbCrLf
            sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "'" & vbCrLf
            sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            If sVersi = eVersi.Trading_ZENVENIA Or sVersi = eVersi.Trading_Telvatra Then
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlText(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlText(txtSupp.Text) & "' AND A.NETTO>0" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            End If
            sSQL &= ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf
            If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref.", "Supplier", "Tanggal", "Jatuh Tempo", "Saldo"}, True, New String() {"JTGL"}, New Integer() {150, 150, 150, 100, 150, 100}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur.Text = sValues(0)
                txtSaldo.Value = CDbl(sValues(5))
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        ' Payment-type entry is blocked whenever the payment amount field txtBayar is read-only.
        If txtBayar.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'") = False Then
                ' The LEFT JOIN with B.KODE IS NULL lists only payment types that have no
                ' MLOGIN_TIPEBAYAR row for the current user. Adding a row there hides that type
                ' from this user's prompt.
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    ' The prompt puts NAMA first, so the code is read from index 1.
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                ' The TIPE of the chosen code decides where focus goes next: "3" goes to the giro
                ' number, "5" goes to txtFakturPotNota, and anything else goes to txtFakturUM. A
                ' code with no TIPE returns the "" default and takes the last branch.
                If GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "3" Then
                    txtNoGiro.Focus()
                ElseIf GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "5" Then
                    txtFakturPotNota.Focus()
                Else
                    txtFakturUM.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter walks txtKet, the five deduction fields, txtBayar and then txtBiaya in that
            ' order. Reordering the form means updating each handler's Focus target.
            txtPotHarga.Focus()
        End If
    End Sub

    Private Sub txtPotHarga_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPotHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotRetur.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            ' Marking Up and Down as handled stops the editor from acting on the arrow keys. The
            ' same pattern repeats in every numeric field below.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPotRetur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPotRetur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotRefund.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPotRefund_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPotRefund.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotBB.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPotBB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPotBB.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPotOngKirim.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPotOngKirim_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPotOngKirim.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBayar.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDisc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the total-deduction field skips straight to the payment amount.
            txtBayar.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBiaya.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBiaya_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBiaya.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the cost field is the last step and saves the entry through SimpanData.
            SimpanData()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPotHarga_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPotHarga.EditValueChanged
        ' Every handler recomputes the full sum rather than adding a difference, so the result
        ' does not depend on which field changed. For example, 10,000 + 5,000 + 0 + 2,500 + 0 sets
        ' txtDisc to 17,500 and overwrites any value typed into txtDisc directly.
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub

    Private Sub txtPotRetur_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPotRetur.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub

    Private Sub txtPotRefund_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPotRefund.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub

    Private Sub txtPotBB_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPotBB.EditValueChanged
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub

    Private Sub txtPotOngKirim_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPotOngKirim.EditValueChanged
        ' This uses the same formula as the other four handlers. Adding a deduction field means
        ' adding it to all five sums and giving it its own handler.
        txtDisc.Value = txtPotHarga.Value + txtPotRetur.Value + txtPotRefund.Value + txtPotBB.Value + txtPotOngKirim.Value
    End Sub
End Class
