' Keyboard flow and lookups for a report filter form. Enter moves focus along a fixed chain: PN
' field, warehouse, optionally the branch field, then the CheckEdit boxes, and finally clicks
' SimpleButton1. F1 or an editor button opens a ShowPrompt lookup; when it returns True, the
' handler copies one column of the picked row from sValues into the field. Each EditValueChanged
' handler then looks up the matching NAMA with GetFieldValue and shows it in a paired name field.
' bAdaToko decides whether the branch field is part of the Enter chain.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapTerimaServiceSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter moves on to the warehouse field. F1 opens a lookup over MBARANG. The query selects PN
    ''' first, so sValues(0) holds the chosen PN.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the same warehouse prompt as F1 in txtGD_KeyDown, so any change to the query or
    ''' columns must be made in both places.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' IFNULL maps a NULL TIPE to '0', so warehouses with no type stay in the list and only
        ' rows with TIPE '1' are left out.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When bAdaToko is False, the branch field is skipped and focus goes straight to the
            ' first check box.
            If Not bAdaToko Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Runs a query on every edit, including each keystroke. Backslashes are doubled and single
        ' quotes doubled before the code goes inside the SQL literal, so a code typed as A'B\C is
        ' sent as A''B\\C. The "" default makes the name field go blank when no warehouse matches.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & txtGD.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The query selects NAMA, KODE, AL1, so sValues(1) is the code, not the name;
        ' txtToko_EditValueChanged then fills the name from that code.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' An empty branch field makes Enter open the prompt instead of moving on. Focus stays
            ' here, so a second Enter is needed to reach CheckEdit0.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 through CheckEdit6 form a plain chain in which Enter always moves to the next
    ''' box.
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

    Private Sub CheckEdit7_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' From here on, CheckEditK checks CheckEdit(K-7). If that box is ticked, Enter skips
            ' one box and jumps to K+2; otherwise it goes to K+1. Here, a ticked CheckEdit0 sends
            ' focus from 7 to 9, passing over 8.
            If CheckEdit0.Checked Then
                CheckEdit9.Focus()
            Else
                CheckEdit8.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit8_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit1.Checked Then
                ' Same rule: CheckEdit8 looks at CheckEdit1 and jumps to 10 when it is ticked.
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit9_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit2.Checked Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit3.Checked Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit4.Checked Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked Then
                CheckEdit14.Focus()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit6.Checked Then
                CheckEdit15.Focus()
            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit14_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit7.Checked Then
                CheckEdit16.Focus()
            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit8.Checked Then
                CheckEdit17.Focus()
            Else
                CheckEdit16.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit16_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit16.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit9.Checked Then
                CheckEdit18.Focus()
            Else
                CheckEdit17.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit17_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit17.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit10.Checked Then
                CheckEdit19.Focus()
            Else
                CheckEdit18.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit18_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit18.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit11.Checked Then
                CheckEdit20.Focus()
            Else
                CheckEdit19.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit19_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit12.Checked Then
                CheckEdit21.Focus()
            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit20_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit13.Checked Then
                CheckEdit22.Focus()
            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit21_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit14.Checked Then
                CheckEdit23.Focus()
            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit22_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit22.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit15.Checked Then
                ' At the end of the chain K+2 would be 24, which does not exist. A ticked
                ' CheckEdit15 therefore triggers SimpleButton1 directly instead of landing on
                ' CheckEdit23.
                SimpleButton1.PerformClick()
            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit23_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The last box in the chain always runs SimpleButton1 on Enter.
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Uses the same escaped KODE lookup as the warehouse field, against MSUPPLIER; an unknown
        ' code blanks txtNamaSupp_s.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupp_s.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        ' Mirrors the handler above for the second supplier field, filling its own name field.
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupp_d.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Looks up the item group name in MKLPBARANG by code, with the same quote and backslash
        ' escaping and blank result on no match.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & txtKlpBarang.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Matches on KODE, which is why the branch prompts store sValues(1). A name typed by hand
        ' would not be found and would leave txtNamaToko empty.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The body is empty, so a change of this date editor causes no lookup or focus change here.
    ''' </summary>
    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged
    End Sub
End Class
