' Handles keyboard navigation and lookups for the filter fields of a payables recap report form.
' Pressing Enter moves focus along a fixed chain: start invoice, end invoice, criterion, start
' date, end date, limit, and then either the branch field or SimpleButton1, depending on bAdaToko.
' F1 or an edit button opens ShowPrompt lookups over invoices joined to suppliers, or over
' branches. The chosen row is read back from the shared sValues array. When a supplier or branch
' code changes, the matching name box is filled through GetFieldValue.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapRekapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is True, a WHERE clause limits invoices to the current sToko. The fifth
        ' argument evaluates to bAdaToko itself, so it tracks whether that filter exists. Rows are
        ' listed newest date first, then by descending invoice number.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Index 0 is NO_FAKTUR because it is the first column in the SELECT, so the box
            ' receives the invoice number rather than the reference.
            txtFaktur_d.Text = sValues(0)
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enter passes focus to the end invoice field. F1 opens the same lookup as the edit button, so
    ''' both entry paths must stay in step if the query changes.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Fills the upper bound of the invoice range. Nothing checks that it is not below the
            ' start value.
            txtFaktur_s.Text = sValues(0)
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtFaktur_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the invoice range, Enter goes to the criterion combo, which then leads on to
            ' the date fields.
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub
    Private Sub dtTgl_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    Private Sub dtTgl_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboBatasan.Focus()
        End If
    End Sub
    Private Sub cboBatasan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBatasan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without a branch filter, Enter on the last field runs the report directly. With a
            ' branch filter, focus goes to the branch field first, so the report cannot start
            ' before a branch has been offered.
            If bAdaToko = False Then
                Call SimpleButton1.PerformClick()
                Exit Sub
            Else
                Call txtToko.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch list is not filtered by sToko, and the fifth argument is False, unlike the
        ' invoice lookups.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                      "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                        New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Columns are NAMA, KODE, AL1, so index 1 places the branch code, not the name, in the
            ' box. Setting the text also raises txtToko_EditValueChanged, which fills txtNamaToko.
            txtToko.Text = sValues(1)
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                          "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                            New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
                Exit Sub
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the lookup instead of running the report. Enter
            ' on a filled field starts the report, whatever code was typed.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                    "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                    enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                    Exit Sub
                Else
                    Exit Sub
                End If
            Else
                Call SimpleButton1.PerformClick()
                Exit Sub
            End If

        End If
    End Sub
    Private Sub cboKriteria_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub
    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' Index 0 labels the date range as transaction date, and any other index labels it as due
        ' date. Only the label changes here; the same two date controls serve both meanings.
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub
    Private Sub txtSupp_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        ' If() turns a Nothing text into an empty string before escaping. The name is looked up
        ' again on every change, so typing a code character by character queries each partial
        ' value.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" + MySqlHelper.EscapeString(If(Me.txtSupp_s.Text, "")) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" + MySqlHelper.EscapeString(If(Me.txtSupp_d.Text, "")) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Runs both for typed codes and for codes set by the branch lookup. This keeps txtNamaToko
        ' in step with txtToko on every path.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" + MySqlHelper.EscapeString(If(Me.txtToko.Text, "")) + "'", "NAMA", "").ToString
    End Sub
End Class
