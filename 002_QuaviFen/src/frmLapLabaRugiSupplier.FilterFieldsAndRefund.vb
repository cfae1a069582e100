' Drives the filter fields of a supplier profit-and-loss report form and recalculates refund
' adjustments stored per serial number. Each lookup prompt runs a SQL query through ShowPrompt
' and, when it returns True, reads the chosen row from sValues in the query's column order. Each
' code field's EditValueChanged handler then fills the matching name label through GetFieldValue.
' Enter moves focus along a fixed chain of fields, and the last field in the chain clicks
' SimpleButton1. ProsesHitungUlangRefund uses the shared sSQL field to build its queries and
' updates LTRLABARUGI one serial number at a time.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapLabaRugiSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text before it is put inside a single-quoted SQL literal. Backslashes are doubled
    ''' first, then single quotes, so O'Ko\ becomes O''Ko\\ and a trailing backslash cannot escape
    ''' the closing quote. Nothing becomes an empty string. Every query in this class passes user
    ''' text through this function.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty code, or a group-and-code pair not found in MBARANG, opens the lookup. The
            ' lookup is filtered to the current group when one is typed. A valid pair skips the
            ' prompt and moves on to the serial-number combo.
            If txtKodeBarang.Text = "" Or Not (bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'")) Then
                If (ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                    ' The indexes follow the SELECT column order NAMA, PN, KLP, KODE. The group is
                    ' set before the code because the code's EditValueChanged handler looks up the
                    ' name by both KLP and KODE, so the group has to be new by then.
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                cboSN.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the item lookup, even when the current code is already valid.
            If (ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTipe.Focus()
        End If
    End Sub

    Private Sub cboTipe_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' If the branch field is in use, focus moves to it. Otherwise Enter on the type combo
            ' runs the report button directly.
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
            ' Index 1 is KODE in the NAMA, KODE, AL1 column order, so the field holds the branch
            ' code and its EditValueChanged handler fills in the name.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the lookup. Once the field has a value, Enter
            ' runs the report instead.
            If txtToko.Text = "" Then
                If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' Runs on every edit, so the name label follows each keystroke. It is blank or unmatched
        ' until the code matches a salesman row.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
            ' Index 0 is the PN column of this prompt, so the field gets the part number itself
            ' rather than an item code.
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The PN range runs from the _d field to the _s field, then to the item group.
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each serial number in LTRLABARUGI with TRACKING '1', subtracts refunds recorded after
    ''' the serial's latest purchase from HPP_SN. It subtracts refunds recorded after its latest
    ''' sale from HARGA_SN, then recomputes LABA_RUGI. Example: HPP_SN 1,000,000 with later purchase
    ''' refunds 500,000→450,000 and 300,000→280,000 gives 930,000. HARGA_SN 1,200,000 with one sale
    ''' refund of 50,000 gives 1,150,000, so LABA_RUGI is 220,000.
    ''' </summary>
    Private Sub ProsesHitungUlangRefund()
        Try
            frmProgress.Show()
            sSQL = "SELECT SN FROM LTRLABARUGI WHERE TRACKING='1'"
            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            If DS.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Please wait..."
                frmProgress.lblInfo.Text = "Hitung Ulang Refund :"
                ' The progress bar counts serial numbers: its maximum is the row count and each
                ' loop pass adds one step.
                frmProgress.PB.Properties.Maximum = DS.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                For zz = 0 To DS.Tables("SN").Rows.Count - 1
                    Dim sTgl_beli As String = ""
                    ' Takes only the newest purchase INPOS for this serial, so only refunds
                    ' entered after that purchase count toward the cost adjustment.
                    sSQL = "SELECT C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(DS.Tables("SN").Rows(zz)("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim TX As New DataSet
                    TX = GetDataSet("TGL", sSQL)
                    If TX.Tables("TGL").Rows.Count > 0 Then
                        sTgl_beli = TX.Tables("TGL").Rows(0)("INPOS").ToString
                    End If
                    Dim dTotal_refund_beli As Double = 0
                    Dim TZ As New DataSet
                    ' IFNULL gives 0 when there is no refund. All returned refunds are summed and
                    ' used.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(DS.Tables("SN").Rows(zz)("SN").ToString) & "' AND C.INPOS>'" & SqlText(sTgl_beli) & "' "
                    TZ = GetDataSet("BELI", sSQL)
                    If TZ.Tables("BELI").Rows.Count > 0 Then
                        dTotal_refund_beli = CDbl(TZ.Tables("BELI").Rows(0)("TOTAL"))
                    End If
                    ' InvariantCulture keeps the decimal point as a dot in the SQL text whatever
                    ' the machine locale is, for example 1234.5 and not 1234,5.
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN-" & dTotal_refund_beli.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SqlText(DS.Tables("SN").Rows(zz)("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    Dim sTgl_jual As String = ""
                    ' Does the same as the purchase side, but on the sales tables: the newest sale
                    ' INPOS bounds which sales refunds count.
                    sSQL = "SELECT C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(DS.Tables("SN").Rows(zz)("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim TX1 As New DataSet
                    TX1 = GetDataSet("TGL", sSQL)
                    If TX1.Tables("TGL").Rows.Count > 0 Then
                        sTgl_jual = TX1.Tables("TGL").Rows(0)("INPOS").ToString
                    End If
                    Dim dTotal_refund_jual As Double = 0
                    Dim TZ1 As New DataSet
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(DS.Tables("SN").Rows(zz)("SN").ToString) & "' AND C.INPOS>'" & SqlText(sTgl_jual) & "' "
                    TZ1 = GetDataSet("JUAL", sSQL)
                    If TZ1.Tables("JUAL").Rows.Count > 0 Then
                        dTotal_refund_jual = CDbl(TZ1.Tables("JUAL").Rows(0)("TOTAL"))
                    End If
                    sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN-" & dTotal_refund_jual.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SqlText(DS.Tables("SN").Rows(zz)("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    ' Must run after both adjustments above, because it reads the already reduced
                    ' HARGA_SN and HPP_SN from the row.
                    sSQL = "UPDATE LTRLABARUGI SET LABA_RUGI=HARGA_SN-HPP_SN WHERE SN='" & SqlText(DS.Tables("SN").Rows(zz)("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Checking the box clears and locks the reference field. Unchecking clears it and unlocks it,
    ''' so a stale reference never carries over either way.
    ''' </summary>
    Private Sub chkKecuali_CheckedChanged(sender As Object, e As EventArgs) Handles chkKecuali.CheckedChanged
        If chkKecuali.Checked Then
            txtRef_s.Text = ""
            txtRef_s.Enabled = False
        Else
            txtRef_s.Text = ""
            txtRef_s.Enabled = True
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name depends on both group and code. Changing only the code re-queries with
        ' whatever group is currently typed.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupplier_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If (ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
            ' Index 1 is KODE in the NAMA, KODE, AL1 column order. The supplier name label is then
            ' filled by txtSupp_d's EditValueChanged handler.
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The supplier range runs from the _d field to the _s field, then on to the customer
            ' range.
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupplier_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If (ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
            ' Fills the upper bound of the supplier range with the selected KODE. The name label
            ' follows through its EditValueChanged handler.
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last supplier field moves to the first customer field, continuing the
            ' focus chain.
            txtPelanggan_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

End Class
