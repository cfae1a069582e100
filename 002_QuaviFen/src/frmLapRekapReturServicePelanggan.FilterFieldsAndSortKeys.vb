' Handles the keyboard and lookup buttons of a report filter form. F1, or an edit's button, opens
' a ShowPrompt lookup on a master table, and the chosen row is read from sValues by its column
' position in the prompt's SELECT. Setting a code box fires its EditValueChanged handler, which
' fetches the matching NAMA through GetFieldValue into a paired name box. Enter moves focus along
' fixed chains: PN from, PN to, item group, item code, then txtGD; and store code, then CheckEdit0
' through CheckEdit15, ending with a click on SimpleButton1.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Math
Imports BELREVEX.CELLULAR
Imports DevExpress.Data
Imports MySql.Data.MySqlClient

Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmLapRekapReturServicePelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The prompt's columns are NAMA, KODE, AL1 in that order, so index 1 of sValues is the
            ' branch code. The field is filled only when ShowPrompt returns True.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' Writing the code here fires txtToko_EditValueChanged, which fills txtNamaToko,
                ' so the name never needs setting by hand.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty box opens the same lookup as F1. Enter on a filled box takes it as
            ' entered and moves on, with no check that the code exists beyond the name lookup
            ' coming back blank.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' Leaves the store field for the first of the sixteen check boxes.
                Me.CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 through CheckEdit6 form a plain chain where Enter always goes to the next box.
    ''' The skipping logic starts at CheckEdit7.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit0.KeyDown
        If e.KeyCode = Keys.Enter Then Me.CheckEdit1.Focus()
    End Sub

    Private Sub CheckEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then Me.CheckEdit2.Focus()
    End Sub

    Private Sub CheckEdit2_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then Me.CheckEdit3.Focus()
    End Sub

    Private Sub CheckEdit3_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = Keys.Enter Then Me.CheckEdit4.Focus()
    End Sub

    Private Sub CheckEdit4_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = Keys.Enter Then Me.CheckEdit5.Focus()
    End Sub

    Private Sub CheckEdit5_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = Keys.Enter Then Me.CheckEdit6.Focus()
    End Sub

    Private Sub CheckEdit6_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = Keys.Enter Then Me.CheckEdit7.Focus()
    End Sub

    ''' <summary>
    ''' From CheckEdit7 to CheckEdit14, Enter on CheckEdit(k+7) tests CheckEdit k. If it is checked,
    ''' focus jumps over CheckEdit(k+8); otherwise focus goes to CheckEdit(k+8). For example, with
    ''' CheckEdit0 checked, Enter on CheckEdit7 lands on CheckEdit9. Only one box is jumped per
    ''' step, so focus can still land on a box whose partner is checked.
    ''' </summary>
    Private Sub CheckEdit7_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit0.Checked Then
                Me.CheckEdit9.Focus()
            Else
                Me.CheckEdit8.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Partner of CheckEdit10 is CheckEdit1, following the k to k+8 pairing above.
    ''' </summary>
    Private Sub CheckEdit8_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit1.Checked Then
                Me.CheckEdit10.Focus()
            Else
                Me.CheckEdit9.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit9_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit2.Checked Then
                Me.CheckEdit11.Focus()
            Else
                Me.CheckEdit10.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit3.Checked Then
                Me.CheckEdit12.Focus()
            Else
                Me.CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit4.Checked Then
                Me.CheckEdit13.Focus()
            Else
                Me.CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit5.Checked Then
                Me.CheckEdit14.Focus()
            Else
                Me.CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit6.Checked Then
                Me.CheckEdit15.Focus()
            Else
                Me.CheckEdit14.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Last step of the pairing. When CheckEdit7 is checked there is no box after CheckEdit15 to
    ''' land on, so Enter runs the report button instead.
    ''' </summary>
    Private Sub CheckEdit14_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.CheckEdit7.Checked Then
                Me.SimpleButton1.PerformClick()
            Else
                Me.CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' End of the chain: Enter runs SimpleButton1 as if it were clicked.
            Me.SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Single quotes are doubled before the code is placed in the KODE='...' condition, so an
        ' input of A'B becomes A''B and stays one string literal. The name box follows every
        ' change to the code, including typed keystrokes.
        Me.txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Me.txtPelanggan_d.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Same customer-name lookup as above, for the second customer code box.
        Me.txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Me.txtPelanggan_s.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' Salesman code is resolved against MSALESMAN the same way.
        Me.txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & Replace(Me.txtSalesman.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Also runs when txtToko_KeyDown writes a prompt result, which keeps txtNamaToko in step
        ' with the chosen branch.
        Me.txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(Me.txtToko.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Item group name comes from MKLPBARANG. This also runs when the item prompt writes the
        ' group code.
        Me.txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & Replace(Me.txtKlpBarang.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The columns are KODE, INISIAL, NAMA, so index 0 gives the group code.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                          New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Me.txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        ' Enter goes on to the item code without opening the prompt, even when the group box is
        ' empty.
        If e.KeyCode = Keys.Enter Then
            Me.txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                          New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The columns are NAMA, PN, KLP, KODE. Index 2 (KLP) fills the group box, index 3 the item
        ' code, and index 0 the item name.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                 New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Writing the group first fires txtKlpBarang_EditValueChanged, so the group name
            ' refreshes along with the item.
            Me.txtKlpBarang.Text = sValues(2)
            Me.txtKodeBarang.Text = sValues(3)
            Me.txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        ' Item code is the last field of the PN-to-group-to-item chain. Enter hands focus to
        ' txtGD.
        If e.KeyCode = Keys.Enter Then
            Me.txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                 New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtKlpBarang.Text = sValues(2)
                Me.txtKodeBarang.Text = sValues(3)
                Me.txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Only column 0 (PN) of the chosen row is used. KLP and KODE are shown in the prompt just
        ' to help pick the right part number.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Me.txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        ' Enter from the first PN box goes to the second, so the two boxes are filled in order.
        If e.KeyCode = Keys.Enter Then
            Me.txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        ' Same PN lookup as for txtPN_d, writing into the second PN box.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Me.txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        ' Enter from the second PN box continues to the item group, then on through the item code
        ' to txtGD.
        If e.KeyCode = Keys.Enter Then
            Me.txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub


End Class
