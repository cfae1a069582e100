' Keyboard and lookup handling for the filter fields of the returns-received recap report.
' Pressing Enter moves focus forward through the part number, warehouse, optional branch and a
' long run of check boxes, and ends by clicking SimpleButton1. F1 or an editor button opens
' ShowPrompt over a master table; when it returns True, the chosen code is copied from sValues
' into the text box. Each code box also raises EditValueChanged, which looks up the matching NAMA
' and shows it in a paired label box, so a code entered by any route updates its name.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX
Partial Public Class frmLapRekapTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter goes straight on to the warehouse box. F1 lists MBARANG and puts the first column, PN,
    ''' into the box. Any other key does nothing here.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() _
                 {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
                Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The query leaves out warehouses whose TIPE is '1'. IFNULL makes a NULL TIPE count as '0', so
    ''' warehouses with no type are still listed. sValues(0) is the KODE column because KODE is
    ''' selected first.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
             New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() _
             {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
            Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' bAdaToko decides whether the branch box is part of the Enter path. When it is False, focus
    ''' jumps from the warehouse straight to the first check box and txtToko is skipped. F1 runs the
    ''' same warehouse prompt as the button handler above.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                 New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() _
                 {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
                Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The typed code is placed inside a quoted SQL literal, so backslashes and single quotes are
    ''' doubled first. For example, O'K\1 becomes O''K\\1 and stays within KODE='...'. Every name
    ''' lookup below uses the same escaping.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & txtGD.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The query selects NAMA first and KODE second, so sValues(1), not sValues(0), holds the
    ''' branch code. That code is what txtToko_EditValueChanged matches against KODE.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
             New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() _
             {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
            Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. With Enter, an empty box also opens the prompt instead of
    ''' moving on, so focus reaches CheckEdit0 only once a branch code has been entered. If the
    ''' prompt is cancelled, focus stays in the box.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() _
                 {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
                Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' A box holding only spaces is not equal to "" here, so Enter moves on with it.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() _
                 {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
                Then
                    txtToko.Text = sValues(1)
                End If
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 through CheckEdit6 simply pass focus to the next box on Enter. Their checked
    ''' state is read later, by CheckEdit7 through CheckEdit22.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit0.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit1.Focus()
        End If
    End Sub

    Private Sub CheckEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit2.Focus()
        End If
    End Sub

    Private Sub CheckEdit2_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit3.Focus()
        End If
    End Sub

    Private Sub CheckEdit3_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit4.Focus()
        End If
    End Sub

    Private Sub CheckEdit4_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit5.Focus()
        End If
    End Sub

    Private Sub CheckEdit5_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit6.Focus()
        End If
    End Sub

    Private Sub CheckEdit6_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From here on, box N looks at box N-7. If box N-7 is checked, Enter skips box N+1 and goes to
    ''' N+2; otherwise it goes to N+1. For example, with CheckEdit0 checked, Enter on CheckEdit7
    ''' lands on CheckEdit9 and CheckEdit8 is passed over.
    ''' </summary>
    Private Sub CheckEdit7_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit0.Checked = True Then
                CheckEdit9.Focus()
            Else
                CheckEdit8.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit1 checked means CheckEdit9 is skipped.
    ''' </summary>
    Private Sub CheckEdit8_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit1.Checked = True Then
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit2 checked means CheckEdit10 is skipped.
    ''' </summary>
    Private Sub CheckEdit9_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit2.Checked = True Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit3.Checked = True Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit4.Checked = True Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked = True Then
                CheckEdit14.Focus()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit6.Checked = True Then
                CheckEdit15.Focus()
            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit7 checked means CheckEdit15 is skipped. Skips can chain: Enter on CheckEdit7 with
    ''' CheckEdit0 checked lands on CheckEdit9, and if CheckEdit2 is also checked the next Enter
    ''' lands on CheckEdit11.
    ''' </summary>
    Private Sub CheckEdit14_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit7.Checked = True Then
                CheckEdit16.Focus()
            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit8.Checked = True Then
                CheckEdit17.Focus()
            Else
                CheckEdit16.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit16_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit16.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit9.Checked = True Then
                CheckEdit18.Focus()
            Else
                CheckEdit17.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit17_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit17.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit10.Checked = True Then
                CheckEdit19.Focus()
            Else
                CheckEdit18.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit18_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit18.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit11.Checked = True Then
                CheckEdit20.Focus()
            Else
                CheckEdit19.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit19_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit12.Checked = True Then
                CheckEdit21.Focus()
            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit20_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit13.Checked = True Then
                CheckEdit22.Focus()
            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit21_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit14.Checked = True Then
                CheckEdit23.Focus()
            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' At the end of the chain, skipping past CheckEdit23 means running the report. When
    ''' CheckEdit15 is checked, Enter clicks SimpleButton1 directly instead of focusing CheckEdit23.
    ''' </summary>
    Private Sub CheckEdit22_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit22.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit15.Checked = True Then
                SimpleButton1.PerformClick()
            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The last box always triggers SimpleButton1, so Enter pressed through the whole form ends in
    ''' the same action.
    ''' </summary>
    Private Sub CheckEdit23_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The start and end supplier boxes each fill their own name box from MSUPPLIER, with the same
    ''' escaped KODE match. Either box can be changed without affecting the other.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupp_s.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupp_d.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the item group name from MKLPBARANG for the code in txtKlpBarang.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & txtKlpBarang.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Runs whenever txtToko changes, whether by typing or by the prompt writing sValues(1). The
    ''' name box therefore follows the code even if the prompt is bypassed.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged

    End Sub
End Class
