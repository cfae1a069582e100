' Handles the filter fields of a recap report form: it offers lookup prompts for the PN pair, the
' warehouse and the branch, fills the name labels beside code fields, and moves focus on Enter.
' Each prompt handler calls ShowPrompt and reads the shared sValues array only when ShowPrompt
' returns True. The warehouse prompt builds its query in the shared sSQL field from bMultiCabang,
' bAdaToko, sToko and sUserName. Enter walks focus from txtPN_d through txtPN_s, txtGD, optionally
' txtToko, then CheckEdit0 to CheckEdit23, and ends by clicking SimpleButton1. Code fields fill
' their name labels by querying master tables whenever their value changes.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapAwal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles each backslash, then doubles each single quote, so the result can sit inside a
    ''' quoted SQL literal. For example, a\'b becomes a\\''b. Neither replacement adds the other
    ''' character, so both orders give the same output. Every lookup in this file wraps its
    ''' user-supplied text with this.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' The PN prompt lists PN, KLP and KODE from MBARANG, so sValues(0) is the PN column. The
        ' button and F1 on txtPN_d open the same prompt.
        If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtPN_d.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter moves on to txtPN_s, and F1 repeats the button's prompt. Other keys are left to the
    ''' editor.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtPN_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter goes to the warehouse field next. F1 opens the same PN prompt as the button on
    ''' txtPN_s.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' IFNULL maps a null TIPE to '0', so warehouses with no TIPE stay in the list and only
        ' TIPE '1' is left out. The trailing space lets the AND clauses below be appended
        ' directly.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        ' In single-branch mode, the list is narrowed to the user's own warehouses only when the
        ' MSYSTEM setting MLOGIN_GD is "0", the user is not ADMINISTRATOR (compared
        ' case-insensitively through ToUpper), and the user has no MLOGIN_GD row with GD='SG'. If
        ' any of these fails, every warehouse passing the TIPE filter is listed.
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + EscapeSql(sUserName) + "'") Then
                        ' Keeps only warehouse codes that MLOGIN_GD assigns to this UID. If the
                        ' user has no rows there, the prompt shows nothing.
                        sSQL = sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + EscapeSql(sUserName) + "')"
                    End If
                End If
            End If
        Else
            ' In multi-branch mode, the list is tied to the current branch sToko only when
            ' bAdaToko is False. When it is True, no branch filter is added, and the branch is
            ' picked separately in txtToko.
            If Not bAdaToko Then sSQL = sSQL + "AND CABANG='" + EscapeSql(sToko) + "' "
        End If
        ' The warehouse prompt writes sValues(2), its KODE column, into txtGD. That value is looked
        ' up by KODE in txtGD_EditValueChanged.
        If (ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtGD.Text = sValues(2)
    End Sub

    ''' <summary>
    ''' When bAdaToko is False, the txtToko step is skipped and focus jumps straight to the first
    ''' checkbox. The F1 branch rebuilds the same query as txtGD_ButtonClick, so a change to the
    ''' warehouse filter must be made in both handlers.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not bAdaToko Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + EscapeSql(sUserName) + "'") Then
                            sSQL = sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + EscapeSql(sUserName) + "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then sSQL = sSQL + "AND CABANG='" + EscapeSql(sToko) + "' "
            End If
            ' Like the button, this writes the third prompt column into txtGD. That is the value
            ' txtGD_EditValueChanged looks up by KODE.
            If (ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every value change, including the one the prompt causes, and shows the NAMA of
        ' the warehouse whose KODE matches. The label is set from GetFieldValue's result for any
        ' code, including an empty or unmatched one.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch prompt selects NAMA, KODE, AL1, so sValues(1) is the branch KODE.
        ' txtToko_EditValueChanged looks up the name by that KODE.
        If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtToko.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only while txtToko is empty, so Enter
    ''' cannot move past this field until a code is present.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then txtToko.Text = sValues(1)
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit0.KeyDown
        ' CheckEdit0 to CheckEdit6 pass focus straight to the next checkbox on Enter, with no
        ' condition.
        If e.KeyCode = Keys.Enter Then CheckEdit1.Focus()
    End Sub

    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit2.Focus()
    End Sub

    Private Sub CheckEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit3.Focus()
    End Sub

    Private Sub CheckEdit3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit4.Focus()
    End Sub

    Private Sub CheckEdit4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit5.Focus()
    End Sub

    Private Sub CheckEdit5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit6.Focus()
    End Sub

    Private Sub CheckEdit6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit7.Focus()
    End Sub

    Private Sub CheckEdit7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit7.KeyDown
        ' From here on, Enter at CheckEditN looks at CheckEdit(N-7). If that box is checked, focus
        ' skips to CheckEdit(N+2); if not, it goes to CheckEdit(N+1). Here N is 7, so a checked
        ' CheckEdit0 sends focus to CheckEdit9 and passes over CheckEdit8.
        If e.KeyCode = Keys.Enter Then
            If CheckEdit0.Checked = True Then
                CheckEdit9.Focus()
            Else
                CheckEdit8.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same rule with N equal to 8: a checked CheckEdit1 jumps to CheckEdit10, and
            ' otherwise focus goes to CheckEdit9.
            If CheckEdit1.Checked = True Then
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With N equal to 9, the box checked is CheckEdit2, and it decides between CheckEdit11
            ' and CheckEdit10.
            If CheckEdit2.Checked = True Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit3.Checked = True Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit4.Checked = True Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked = True Then
                CheckEdit14.Focus()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit6.Checked = True Then
                CheckEdit15.Focus()
            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With N equal to 14, a checked CheckEdit7 moves focus to CheckEdit16. Otherwise focus
            ' goes to CheckEdit15.
            If CheckEdit7.Checked = True Then
                CheckEdit16.Focus()
            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit8.Checked = True Then
                CheckEdit17.Focus()
            Else
                CheckEdit16.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit16.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With N equal to 16, a checked CheckEdit9 skips ahead to CheckEdit18, and otherwise
            ' focus moves to CheckEdit17.
            If CheckEdit9.Checked = True Then
                CheckEdit18.Focus()
            Else
                CheckEdit17.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit17.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit10.Checked = True Then
                CheckEdit19.Focus()
            Else
                CheckEdit18.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit18_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit18.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit11.Checked = True Then
                CheckEdit20.Focus()
            Else
                CheckEdit19.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit12.Checked = True Then
                CheckEdit21.Focus()
            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit13.Checked = True Then
                CheckEdit22.Focus()
            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit21_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit14.Checked = True Then
                CheckEdit23.Focus()
            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit22.KeyDown
        ' The skip target would be CheckEdit24, which does not exist here. So when CheckEdit15 is
        ' checked, Enter clicks SimpleButton1 at once and CheckEdit23 is passed over.
        If e.KeyCode = Keys.Enter Then
            If CheckEdit15.Checked = True Then
                SimpleButton1.PerformClick()
            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit23_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The last stop in the Enter chain. PerformClick raises SimpleButton1's Click as if
            ' the user had pressed it.
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Fills the supplier name beside txtSupp_s by matching its text against MSUPPLIER.KODE on
        ' each value change.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        ' Does the same for txtSupp_d, so each of the two supplier fields keeps its own name
        ' label.
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the item group name from MKLPBARANG for the code typed or set in txtKlpBarang.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Runs whether the branch code came from the prompt or was typed, and shows the matching
        ' MCABANG name.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The handler body is empty, so changing dtTgl_s triggers nothing on this form.
    ''' </summary>
    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged

    End Sub

End Class
