' Keyboard and lookup handling for the filter fields of a receivables detail report. Enter moves
' focus along a fixed chain: invoice number, criteria, first date, second date, limit, then either
' the branch field or straight to running the report through SimpleButton1. F1 or the field button
' opens ShowPrompt lookups, and the selected row is read back from sValues. Changing a code field
' fills its name label from a master table. The flag bAdaToko decides whether branch filtering and
' the branch step take part.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' When bAdaToko is set, the lookup only lists purchase invoices of branch sToko, with
            ' quotes doubled so the code stays inside the SQL literal. sValues(0) lines up with
            ' NO_FAKTUR, the first selected column.
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & Replace(sToko, "'", "''") & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.ModuleProject.eJTrans.Master, "", "") Then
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
            ' Without branch mode there is no branch field to visit, so Enter here runs the report
            ' at once.
            If bAdaToko = False Then
                SimpleButton1.PerformClick()
            Else
                txtToko.Focus()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.ModuleProject.eJTrans.Master, "", "") Then
            ' sValues(1) lines up with KODE, the second column of the branch query, so the code is
            ' stored rather than the name.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the lookup instead of running. Only a filled branch
            ' field triggers SimpleButton1.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.ModuleProject.eJTrans.Master, "", "") Then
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
        ' Index 0 labels the date range as transaction date. Any other index labels it as due
        ' date.
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        ' The customer master MPELANGGAN supplies the name even though the field is called
        ' supplier. Quotes are doubled so a code containing an apostrophe still matches.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtSupp_d.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtSupp_s.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The branch name follows every edit of txtToko, including codes set by the lookup prompts
        ' above.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub chkKecualiRetur_CheckedChanged(sender As Object, e As EventArgs) Handles chkKecualiRetur.CheckedChanged
    End Sub
End Class
