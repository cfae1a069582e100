' Drives keyboard entry on the report's filter panel. Code boxes open a pick list from a master
' table through ShowPrompt, on their button or on F1, and copy the chosen column out of sValues.
' Each code change then fills a neighbouring label with that record's NAMA through GetFieldValue.
' Enter walks focus from the part number to the warehouse, to the branch box only when bAdaToko is
' True, and then down CheckEdit0 to CheckEdit26. From CheckEdit8 on, the next box is skipped
' whenever the box eight places back is checked, and the walk ends by clicking SimpleButton1. The
' code reads sValues only after ShowPrompt has returned True.
Partial Public Class frmLapRekapGantiServicePelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the MBARANG pick list with PN, Kelompok and Kode columns. sValues(0) is the first
    ''' column of the query, PN, so only the part number is copied. When ShowPrompt returns False
    ''' the box keeps its current text.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the warehouse box. F1 runs the same prompt as the button, so the list
    ''' opens without the mouse. The prompt call is written out twice, so a change to its query or
    ''' columns must be made in both handlers.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The query drops warehouses whose TIPE is '1'. IFNULL maps a missing TIPE to '0' so that
    ''' those rows still appear, because in SQL a NULL compared with &lt;&gt; yields NULL and the
    ''' row would be filtered out. sValues(0) is the KODE column.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes straight to the first check box when bAdaToko is False, bypassing the branch box;
    ''' otherwise it goes to txtToko. F1 repeats the button's prompt.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the warehouse name label on every code change, whether it was typed or set by a
    ''' prompt. Backslashes are doubled and then single quotes are doubled so that the code can sit
    ''' inside a quoted SQL literal. For example, a\b'c becomes a\\b'c and then a\\b''c. Each name
    ''' lookup further down uses the same escaping.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = BELREVEX.CELLULAR.GetFieldValue("MGUDANG", "KODE='" & Replace(Replace(txtGD.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The query lists NAMA first, so sValues(1) is the KODE column. The list shows branch names
    ''' first, but the branch code is what goes into the box. txtToko_EditValueChanged then looks
    ''' the name back up from that code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens the prompt only while the box is empty, so
    ''' Enter cannot move focus past an empty branch box. If the prompt returns False, the box stays
    ''' empty and focus stays here. Once a code is present, Enter moves on to CheckEdit0.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 through CheckEdit7 each pass focus to the next box on Enter, with no condition.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit0.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit1.Focus()
        End If
    End Sub

    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit2.Focus()
        End If
    End Sub

    Private Sub CheckEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit3.Focus()
        End If
    End Sub

    Private Sub CheckEdit3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit4.Focus()
        End If
    End Sub

    Private Sub CheckEdit4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit5.Focus()
        End If
    End Sub

    Private Sub CheckEdit5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit6.Focus()
        End If
    End Sub

    Private Sub CheckEdit6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit7.Focus()
        End If
    End Sub

    Private Sub CheckEdit7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            CheckEdit8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From here on the jump depends on an earlier box. Leaving CheckEdit n goes to CheckEdit n+2
    ''' when CheckEdit n-8 is checked, and to CheckEdit n+1 otherwise. Here n is 8, so a checked
    ''' CheckEdit0 sends focus to CheckEdit10 and CheckEdit9 is skipped.
    ''' </summary>
    Private Sub CheckEdit8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit0.Checked Then
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The same rule applies with n = 9. If CheckEdit1 is checked, CheckEdit10 is jumped over and
    ''' focus lands on CheckEdit11.
    ''' </summary>
    Private Sub CheckEdit9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit1.Checked Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With n = 10 the tested box is CheckEdit2. When it is checked, Enter goes to CheckEdit12, so
    ''' CheckEdit11 is never focused on this path.
    ''' </summary>
    Private Sub CheckEdit10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit2.Checked Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit3.Checked Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit4.Checked Then
                CheckEdit14.Focus()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit5.Checked Then
                CheckEdit15.Focus()
            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit6.Checked Then
                CheckEdit16.Focus()
            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit7.Checked Then
                CheckEdit17.Focus()
            Else
                CheckEdit16.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit16.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit8.Checked Then
                CheckEdit18.Focus()
            Else
                CheckEdit17.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tested box here, CheckEdit9, is one of the boxes reached by this same walk. Ticking it
    ''' changes where Enter goes from CheckEdit17: to CheckEdit19 instead of CheckEdit18.
    ''' </summary>
    Private Sub CheckEdit17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit17.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit9.Checked Then
                CheckEdit19.Focus()
            Else
                CheckEdit18.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit18_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit18.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit10.Checked Then
                CheckEdit20.Focus()
            Else
                CheckEdit19.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit11.Checked Then
                CheckEdit21.Focus()
            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit12.Checked Then
                CheckEdit22.Focus()
            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit21_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit13.Checked Then
                CheckEdit23.Focus()
            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit22.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit14.Checked Then
                CheckEdit24.Focus()
            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit23_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit15.Checked Then
                CheckEdit25.Focus()
            Else
                CheckEdit24.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit24_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit24.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit16.Checked Then
                CheckEdit26.Focus()
            Else
                CheckEdit25.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is where the pattern changes. When CheckEdit17 is checked, the walk ends by clicking
    ''' SimpleButton1 rather than jumping to another box. Otherwise focus moves to CheckEdit26.
    ''' </summary>
    Private Sub CheckEdit25_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit25.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If CheckEdit17.Checked Then
                SimpleButton1.PerformClick()
            Else
                CheckEdit26.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On the last box, Enter clicks SimpleButton1, so the whole form can be filled in and run from
    ''' the keyboard. PerformClick raises the button's Click event as a mouse click would.
    ''' </summary>
    Private Sub CheckEdit26_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit26.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Shows the customer name for the code in txtPelanggan_d, read from MPELANGGAN. txtPelanggan_s
    ''' below does the same for its own box, with the same escaping.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = BELREVEX.CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_d.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = BELREVEX.CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_s.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Looks up the salesman name in MSALESMAN, keyed on KODE like the other lookups.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = BELREVEX.CELLULAR.GetFieldValue("MSALESMAN", "KODE='" & Replace(Replace(txtSalesman.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Fills txtNamaKel from MKLPBARANG for the entered code.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = BELREVEX.CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Runs on every change to the branch code, including one made by a prompt. This keeps
    ''' txtNamaToko in step with the code copied from sValues(1).
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = BELREVEX.CELLULAR.GetFieldValue("MCABANG", "KODE='" & Replace(Replace(txtToko.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
End Class
