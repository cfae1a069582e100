' Wires the lookups and Enter-key navigation for the filter controls of frmLapRekapBeli. Each code
' box (txtPN_d, txtPN_s, txtGD, txtToko) opens a ShowPrompt lookup from both its button and F1.
' When the prompt returns True, one entry of sValues is copied into the box's Text. Writing Text
' raises EditValueChanged, and the handlers for txtGD, txtToko, the supplier boxes and
' txtKlpBarang then fetch the matching NAMA into a companion box. Enter moves focus along a chain:
' txtPN_d, txtPN_s, txtGD, txtToko when bAdaToko is set, then CheckEdit0 through CheckEdit23,
' ending with a click on SimpleButton1.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms

Partial Public Class frmLapRekapBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Lists PN, KLP and KODE from MBARANG. On True, sValues(0) is read, the position of PN as the
    ''' first selected column. On False the box keeps its old text.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "")) Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter passes focus to txtPN_s. F1 repeats the button's lookup so the list can be opened
    ''' without the mouse. Other keys are left alone.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "")) Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same MBARANG lookup as for txtPN_d, written into txtPN_s. The query, headers and widths are
    ''' repeated at all four PN call sites, so a change to one must be copied to the others.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "")) Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to txtGD. F1 runs the PN lookup for txtPN_s.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "")) Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' sSQL is reassigned from scratch on every call, so no filter from an earlier lookup
        ' carries over. The trailing space lets the optional AND clauses below be appended
        ' directly. IFNULL maps a NULL TIPE to '0', so rows without a TIPE stay listed and only
        ' TIPE '1' rows are dropped.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

        ' Single-branch mode narrows the list by login rights, and multi-branch mode narrows it by
        ' branch. The two filters are never combined.
        If bMultiCabang = False Then
            ' The per-user filter applies only when all three hold: MSYSTEM's MLOGIN_GD value
            ' reads "0", the upper-cased user name is not ADMINISTRATOR, and the user has no
            ' MLOGIN_GD row with GD='SG'. Example: user U1 with rows for G1 and G2 and no SG row
            ' sees only MGUDANG rows with KODE G1 or G2.
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            ' With bAdaToko False the list is tied to the current sToko branch. With it True no
            ' CABANG filter is added here.
            If bAdaToko = False Then
                sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
            End If
        End If

        ' sValues(2) is read because KODE is the third selected column, unlike the PN prompt,
        ' which reads index 0. Writing txtGD.Text triggers txtGD_EditValueChanged, which fills
        ' txtNamaGD.
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes straight to CheckEdit0 when bAdaToko is False. Otherwise txtToko is the next
    ''' stop.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 repeats the button handler's query building step for step. The two copies must
            ' stay identical, or the button and F1 would list different rows.
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every value change, including writes from the prompt, and looks up NAMA in
        ' MGUDANG for the current KODE. The code is passed through SqlText before being quoted
        ' into the condition.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch list selects NAMA, KODE, AL1, so sValues(1) picks KODE.
        ' txtToko_EditValueChanged then turns that code back into NAMA.
        If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "")) Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "")) Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty box opens the lookup instead of moving on, so focus reaches
            ' CheckEdit0 only once a value is present. After a pick, a second Enter advances.
            If txtToko.Text = "" Then
                If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "")) Then
                    txtToko.Text = sValues(1)
                End If
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 through CheckEdit6 each move one box forward on Enter, with no conditions.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit0.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit1.Focus()
        End If
    End Sub

    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit2.Focus()
        End If
    End Sub

    Private Sub CheckEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit3.Focus()
        End If
    End Sub

    Private Sub CheckEdit3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit4.Focus()
        End If
    End Sub

    Private Sub CheckEdit4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit5.Focus()
        End If
    End Sub

    Private Sub CheckEdit5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit6.Focus()
        End If
    End Sub

    Private Sub CheckEdit6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From here each box n tests CheckEdit(n-7). If that box is checked, focus jumps two ahead and
    ''' skips box n+1, so CheckEdit k (8 to 23) is passed over when CheckEdit(k-8) is checked.
    ''' Example: with CheckEdit0 checked, Enter here lands on CheckEdit9. Only the box before is
    ''' tested, so the box landed on gets focus whatever the state of its own partner.
    ''' </summary>
    Private Sub CheckEdit7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit0.Checked Then
                CheckEdit9.Focus()
            Else
                CheckEdit8.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With CheckEdit1 checked, CheckEdit9 is skipped and focus goes from CheckEdit8 to
    ''' CheckEdit10.
    ''' </summary>
    Private Sub CheckEdit8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit1.Checked Then
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit2.Checked Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Worked case: with CheckEdit3 checked, Enter here goes to CheckEdit12 and CheckEdit11 is left
    ''' out of the path.
    ''' </summary>
    Private Sub CheckEdit10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit3.Checked Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit4.Checked Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked Then
                CheckEdit14.Focus()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit6.Checked Then
                CheckEdit15.Focus()
            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit7.Checked Then
                CheckEdit16.Focus()
            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit8.Checked Then
                CheckEdit17.Focus()
            Else
                CheckEdit16.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With CheckEdit9 checked, CheckEdit17 is skipped and Enter lands on CheckEdit18.
    ''' </summary>
    Private Sub CheckEdit16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit16.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit9.Checked Then
                CheckEdit18.Focus()
            Else
                CheckEdit17.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit17.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit10.Checked Then
                CheckEdit19.Focus()
            Else
                CheckEdit18.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit18_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit18.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit11.Checked Then
                CheckEdit20.Focus()
            Else
                CheckEdit19.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit12.Checked Then
                CheckEdit21.Focus()
            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit13.Checked Then
                CheckEdit22.Focus()
            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit21_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit14.Checked Then
                CheckEdit23.Focus()
            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the last conditional step. CheckEdit15 checked means CheckEdit23 is skipped, and
    ''' since no box follows it, the handler clicks SimpleButton1 instead of moving focus.
    ''' </summary>
    Private Sub CheckEdit22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit22.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit15.Checked Then
                SimpleButton1.PerformClick()
            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the final box clicks SimpleButton1, the same action reached from CheckEdit22 when
    ''' CheckEdit15 is checked.
    ''' </summary>
    Private Sub CheckEdit23_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Turns the KODE in txtSupp_s into its MSUPPLIER NAMA on each change. txtSupp_d below does the
    ''' same for its own pair of boxes.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the MKLPBARANG NAMA for the code currently in txtKlpBarang.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Fires both for typed codes and for the KODE written by the branch prompt, so txtNamaToko
        ' follows either path.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub dtTgl_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTgl_s.EditValueChanged
    End Sub

End Class
