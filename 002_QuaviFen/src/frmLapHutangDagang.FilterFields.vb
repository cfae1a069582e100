' Handles the filter fields of a payables report form: lookup prompts for an invoice range and a
' branch, a date range whose label follows the criteria combo, and supplier and branch names
' looked up from their codes. Each prompt goes through ShowPrompt, and only when it returns True
' is a column of the chosen row read from the shared sValues array. Pressing Enter moves focus
' along a fixed chain: start invoice, end invoice, criteria, start date, end date, limit combo.
' From there it either clicks SimpleButton1 or, when bAdaToko is set, stops at the branch field
' first. The branch field also clicks SimpleButton1 on Enter, but only once it holds a code.
Partial Public Class frmLapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists purchase invoices with supplier names, newest date first and then by invoice
        ' number descending. When bAdaToko is set, the query is limited to rows for sToko and the
        ' fifth argument is True. Otherwise the query has no WHERE clause and the argument is
        ' False. sValues(0) holds the first column, NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes to the end of the invoice range rather than submitting.
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt as the field's button, so both routes fill the field the
            ' same way.
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Same query and columns as the start-invoice prompt, so either end of the range can pick
        ' any listed invoice.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the invoice range, Enter jumps to the criteria combo, which then leads on to
            ' the date range.
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboBatasan.Focus()
        End If
    End Sub

    Private Sub cboBatasan_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBatasan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not bAdaToko Then
                ' Without branch filtering, the limit combo is the last field in the Enter chain,
                ' so Enter triggers SimpleButton1 directly.
                SimpleButton1.PerformClick()
            Else
                txtToko.Focus()
            End If
        End If

    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The columns are NAMA, KODE, AL1, so sValues(1) is the branch code rather than its name.
        ' The name is shown by txtToko_EditValueChanged.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the prompt instead of submitting. This prevents
            ' SimpleButton1 from being clicked with no branch filled in.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' Index 0 labels the date range as the transaction date, and every other index labels it
        ' as the due date. Only the label changes here.
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Looks up NAMA in MSUPPLIER by the typed code, with "" as the default value. An unknown
        ' or partial code therefore blanks the name rather than keeping the old one.
        txtNamaSupp_s.Text = BELREVEX.CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = BELREVEX.CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Same lookup against MCABANG, so the branch name follows each edit, including codes set
        ' by the prompt.
        txtNamaToko.Text = BELREVEX.CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboBatasan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBatasan.SelectedIndexChanged
        ' The before-period checkbox is usable only for limit indices 0 and 2. For any other index
        ' it is unchecked before being disabled, so no hidden checked state carries over into the
        ' report.
        If cboBatasan.SelectedIndex = 0 Or cboBatasan.SelectedIndex = 2 Then
            chkBeforePeriode.Enabled = True
        Else
            chkBeforePeriode.Checked = False
            chkBeforePeriode.Enabled = False
        End If
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur_d.EditValueChanged

    End Sub
End Class
