' Wires the keyboard, lookup buttons and name lookups for a report filter form: part-number range,
' warehouse, branch, and a chain of check boxes. Pressing F1 or an editor's button opens a
' ShowPrompt lookup over MBARANG, MGUDANG or MCABANG. When ShowPrompt returns True, a column of
' the chosen row is read from sValues straight away and copied into the editor. Enter moves focus
' in a fixed order: PN from, PN to, warehouse, branch (only when bAdaToko is True), then
' CheckEdit0 to CheckEdit26, and finally clicks SimpleButton1. Each code editor's EditValueChanged
' handler queries the matching NAMA with GetFieldValue and shows it in a companion text box.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.StyleFormatConditions
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

  ''' <summary>
  ''' Lookup for the lower PN bound lists PN, Kelompok and Kode with widths 200, 100 and 120. Index
  ''' 0 of sValues is the PN column, so only the part number is copied.
  ''' </summary>
  Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
    If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", _
            "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
      txtPN_d.Text = sValues(0)
    End If
  End Sub

  ''' <summary>
  ''' Enter advances to the upper PN bound. F1 repeats exactly the same ShowPrompt call as the
  ''' button handler above, so any change to the query or columns must be made in both places.
  ''' </summary>
  Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
    If e.KeyCode = Keys.Enter Then
      txtPN_s.Focus()
    ElseIf e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", _
              "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
        txtPN_d.Text = sValues(0)
      End If
    End If
  End Sub
  ''' <summary>
  ''' Same PN lookup as the lower bound, but the result goes into txtPN_s, giving the user a from/to
  ''' range.
  ''' </summary>
  Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
    If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", _
            "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
      txtPN_s.Text = sValues(0)
    End If
  End Sub

  ''' <summary>
  ''' Enter leaves the PN range and moves to the warehouse code. F1 duplicates the button's lookup,
  ''' as with the lower bound.
  ''' </summary>
  Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
    If e.KeyCode = Keys.Enter Then
      txtGD.Focus()
    ElseIf e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", _
              "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
        txtPN_s.Text = sValues(0)
      End If
    End If
  End Sub
  ''' <summary>
  ''' IFNULL(TIPE,'0') treats a NULL TIPE as '0', so untyped warehouses stay in the list and only
  ''' rows whose TIPE is exactly '1' are hidden. sValues(0) is the KODE column.
  ''' </summary>
  Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
    If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
             "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
      txtGD.Text = sValues(0)
    End If
  End Sub

  Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
    ' The branch field is skipped entirely when bAdaToko is False, and focus goes straight to the
    ' first check box.
    If e.KeyCode = Keys.Enter Then
      If bAdaToko = False Then
        CheckEdit0.Focus()
      Else
        txtToko.Focus()
      End If
    ElseIf e.KeyCode = Keys.F1 Then
      ' F1 opens the same filtered warehouse lookup as the button, including the TIPE exclusion.
      If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
             "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
        txtGD.Text = sValues(0)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Backslashes and single quotes in the typed code are doubled before the code is placed inside
  ''' the quoted SQL literal, so they stay inside the string. For example, O'K becomes KODE='O''K'.
  ''' This runs on every edit, so each keystroke issues one lookup.
  ''' </summary>
  Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
    txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & txtGD.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
  End Sub
  ''' <summary>
  ''' The branch lookup shows NAMA first, but the editor must hold the code. sValues(1) is therefore
  ''' taken: for a row (Nama, Kode, Alamat), index 1 is Kode.
  ''' </summary>
  Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
    If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
           "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
      txtToko.Text = sValues(1)
    End If
  End Sub
  ''' <summary>
  ''' F1 always opens the branch lookup. Enter opens it only while the field is empty, so the user
  ''' cannot pass this field with Enter until a branch is chosen or typed.
  ''' </summary>
  Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
    If e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
             "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
        txtToko.Text = sValues(1)
      End If
    ElseIf e.KeyCode = Keys.Enter Then
      ' An empty field reopens the prompt instead of moving on. Once a value is present, Enter
      ' continues to CheckEdit0.
      If txtToko.Text = "" Then
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
               "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
          txtToko.Text = sValues(1)
        End If
      Else
        CheckEdit0.Focus()
      End If
    End If
  End Sub

  ''' <summary>
  ''' CheckEdit0 through CheckEdit7 simply pass focus to the next box on Enter. The skipping rule
  ''' starts at CheckEdit8.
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

  Private Sub CheckEdit7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit7.KeyDown
    If e.KeyCode = Keys.Enter Then
      CheckEdit8.Focus()
    End If
  End Sub
  ''' <summary>
  ''' From here on, Enter on box k jumps to box k+2 when box k-8 is checked, and otherwise goes to
  ''' box k+1. For example, with CheckEdit0 checked, Enter on CheckEdit8 lands on CheckEdit10 and
  ''' CheckEdit9 is skipped.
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
  ''' With CheckEdit1 checked, CheckEdit10 is bypassed. The offset of 8 between the tested box and
  ''' the current box must hold if boxes are added or renumbered.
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

  ''' <summary>
  ''' Same rule: CheckEdit6 decides whether CheckEdit15 is skipped. Focus always moves forward, by
  ''' one or two boxes.
  ''' </summary>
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
  ''' <summary>
  ''' Checked boxes from CheckEdit10 onward both take part in the jumps and are tested by later
  ''' boxes. A box's state therefore affects navigation eight boxes further down, not only its own
  ''' position.
  ''' </summary>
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
  ''' The skip from CheckEdit25 would go past the last box, so when CheckEdit17 is checked Enter
  ''' clicks SimpleButton1 instead of focusing CheckEdit26.
  ''' </summary>
  Private Sub CheckEdit25_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit25.KeyDown
    If e.KeyCode = Keys.Enter Then
      If CheckEdit17.Checked = True Then
        SimpleButton1.PerformClick()
      Else
        CheckEdit26.Focus()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Last box in the chain. Enter raises SimpleButton1's click the same way a mouse click would,
  ''' ending keyboard entry of the filters.
  ''' </summary>
  Private Sub CheckEdit26_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit26.KeyDown
    If e.KeyCode = Keys.Enter Then
      SimpleButton1.PerformClick()
    End If
  End Sub

  ''' <summary>
  ''' Lower customer bound: the name is read from MPELANGGAN by KODE, with the same escaping as the
  ''' warehouse lookup.
  ''' </summary>
  Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
    txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & txtPelanggan_d.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
  End Sub
  ''' <summary>
  ''' Upper customer bound uses the identical MPELANGGAN query, shown in its own name box so both
  ''' ends of the range are visible.
  ''' </summary>
  Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
    txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & txtPelanggan_s.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
  End Sub
  ''' <summary>
  ''' The salesman code is resolved to NAMA in MSALESMAN. The code is escaped before quoting, as in
  ''' the other lookups.
  ''' </summary>
  Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
    txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & txtSalesman.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
  End Sub
  ''' <summary>
  ''' The item group code is resolved against MKLPBARANG, and its NAMA goes into txtNamaKel.
  ''' </summary>
  Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
    txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & txtKlpBarang.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
  End Sub
  ''' <summary>
  ''' txtToko receives KODE from sValues(1) in the branch prompt, and this lookup matches on KODE.
  ''' The prompt column index and this WHERE clause must therefore keep referring to the same field.
  ''' </summary>
  Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
    txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
  End Sub
End Class
