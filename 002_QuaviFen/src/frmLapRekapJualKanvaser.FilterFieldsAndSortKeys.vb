' Handles the keyboard and button events of the report form's filter fields. Each code box opens a
' lookup prompt from its button or from F1, and copies a chosen value into the box when the prompt
' returns True. Enter moves focus along a fixed path: the two PN boxes, the warehouse box, the
' branch box when bAdaToko is set, and then 27 check boxes numbered 0 to 26. That path ends by
' clicking SimpleButton1. The warehouse, customer, salesman, item group and branch boxes each show
' a name looked up from their master table whenever their value changes.
Imports BELREVEX.CELLULAR
Imports BELREVEX.ModulGlobal
Partial Public Class frmLapRekapJualKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The button and F1 on this box open the same prompt over MBARANG. sValues(0) matches PN, the
    ''' first column in the SELECT, so the box receives a PN and not the KLP or KODE shown beside
    ''' it.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_d.Text = sValues(0)
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        ' Enter only moves focus on to the second PN box and never opens the prompt, even when the
        ' box is empty.
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' This is the same PN prompt as the first box, but the pick goes into txtPN_s. The two boxes
    ''' are filled separately.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)
    End Sub

    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        ' Enter moves to the warehouse box, so both PN boxes can be passed empty by pressing
        ' Enter.
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The query keeps warehouses whose TIPE is not '1'. IFNULL turns a NULL TIPE into '0', so rows
    ''' with no TIPE still appear. The fifth argument is True here, while the PN and branch prompts
    ''' pass False.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        ' bAdaToko is not set in this file. When it is False, the branch box is left out of the
        ' Enter path and focus goes straight to the first check box.
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The name label is refilled each time the warehouse code changes, whether by typing or by a
    ''' prompt pick. The lookup uses no TIPE filter, so a typed code of a TIPE '1' warehouse, which
    ''' the prompt hides, still shows its name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Before the code is put between quotes, each backslash is doubled and each single quote
        ' is doubled. For example, G'1\A becomes G''1\\A inside KODE='...'. The result is
        ' converted with ToString, so the label shows whatever GetFieldValue returns when no row
        ' matches.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & Replace(Replace(txtGD.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The SELECT lists NAMA, KODE, AL1 and the box takes sValues(1). By column order that is KODE,
    ''' so the box holds the branch code even though NAMA is listed first and is passed as the
    ''' prompt's key column.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        ' F1 always opens the branch prompt, whatever the box holds.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' An empty branch box answers Enter by opening the prompt instead of moving on. A pick
            ' fills the box, and a second Enter then advances. If the prompt returns False, focus
            ' stays here.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                ' Only a non-empty branch code lets Enter reach the first check box.
                CheckEdit0.Focus()
            End If
        End If
    End Sub

#Region "Semua Enter CheckBox"

    ''' <summary>
    ''' Boxes 0 to 8 advance one step each on Enter. From box 8 onward, the next box depends on an
    ''' earlier box being checked, as set out below.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit0.KeyDown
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
        If e.KeyCode = Keys.Enter Then CheckEdit8.Focus()
    End Sub

    ''' <summary>
    ''' For each box n from 8 to 25, Enter moves to box n+2 when box n-8 is checked and to box n+1
    ''' otherwise. Here, with box 0 checked, Enter on box 8 skips box 9 and lands on box 10.
    ''' </summary>
    Private Sub CheckEdit8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit0.Checked = True Then
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box 1 being checked makes Enter on box 9 skip box 10. The rule is checked only at the box
    ''' that has focus. If boxes 0 and 1 are both checked, the path 8 → 10 never visits box 9, so
    ''' box 10 is still reached.
    ''' </summary>
    Private Sub CheckEdit9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit1.Checked = True Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit2.Checked = True Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit3.Checked = True Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit4.Checked = True Then
                CheckEdit14.Focus()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked = True Then
                CheckEdit15.Focus()
            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit6.Checked = True Then
                CheckEdit16.Focus()
            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit7.Checked = True Then
                CheckEdit17.Focus()
            Else
                CheckEdit16.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box 8 steers this jump, while box 8's own Enter looks at box 0. The offset between the box
    ''' tested and the box that has focus stays at 8 all the way down the chain.
    ''' </summary>
    Private Sub CheckEdit16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit16.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit8.Checked = True Then
                CheckEdit18.Focus()
            Else
                CheckEdit17.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit17.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit9.Checked = True Then
                CheckEdit19.Focus()
            Else
                CheckEdit18.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit18_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit18.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit10.Checked = True Then
                CheckEdit20.Focus()
            Else
                CheckEdit19.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit11.Checked = True Then
                CheckEdit21.Focus()
            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit12.Checked = True Then
                CheckEdit22.Focus()
            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit21_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit13.Checked = True Then
                CheckEdit23.Focus()
            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit22.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit14.Checked = True Then
                CheckEdit24.Focus()
            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit23_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit15.Checked = True Then
                CheckEdit25.Focus()
            Else
                CheckEdit24.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit24_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit24.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit16.Checked = True Then
                CheckEdit26.Focus()
            Else
                CheckEdit25.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the only place where the skip goes past the end of the chain: with box 17 checked,
    ''' box 26 is passed over and the button is clicked from here.
    ''' </summary>
    Private Sub CheckEdit25_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit25.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit17.Checked = True Then
                ' PerformClick runs SimpleButton1's click handler as if the button were pressed,
                ' so the keyboard path finishes without a mouse click.
                SimpleButton1.PerformClick()
            Else
                CheckEdit26.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box 26 is the end of the path, so Enter here always clicks SimpleButton1 whatever its state
    ''' or the state of any other box.
    ''' </summary>
    Private Sub CheckEdit26_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit26.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The customer name is looked up in MPELANGGAN using the same quote and backslash doubling as
    ''' the warehouse box. No prompt or Enter handler for this box appears here.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_d.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' This box works the same way as the one above, but feeds the second customer name label. A
    ''' code matching no row leaves the label showing GetFieldValue's empty-case result.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_s.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The salesman name comes from MSALESMAN and is matched on KODE after the same doubling of
    ''' quotes and backslashes.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & Replace(Replace(txtSalesman.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The item group name comes from MKLPBARANG and is refreshed each time the group code changes.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Because the branch prompt writes KODE into txtToko, this lookup on KODE in MCABANG finds the
    ''' branch picked there and shows its NAMA.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(Replace(txtToko.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

End Class
