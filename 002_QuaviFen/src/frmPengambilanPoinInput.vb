' Records a point withdrawal for one customer against the invoice open in frmPengambilanPoin.
' Choosing a customer code, by typing it or picking it from the prompt, fills in the customer name
' and, for a valid code, the point balance. Simpan checks the inputs, inserts a row into
' TAMBILPOINB, refreshes the parent form's grid and clears the inputs for the next entry.
' bSudahAktif makes sure the inputs are cleared only once each time the form is shown.
Imports BELREVEX.CELLULAR

Public Class frmPengambilanPoinInput
    ''' <summary>
    ''' Set on the first Activated and reset when the form is hidden, so a hidden instance that is
    ''' shown again starts with cleared inputs.
    ''' </summary>
    Private bSudahAktif As Boolean

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus, not only when it first opens, so these
    ''' fields are cleared only on the first activation after the form is shown.
    ''' </summary>
    Private Sub frmPengambilanPoinInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bSudahAktif Then Exit Sub
        bSudahAktif = True
        txtPelanggan.Text = ""
        txtTotalPoin.Value = 0
        txtAmbilPoin.Value = 0
        txtPelanggan.Focus()
    End Sub

    Private Sub frmPengambilanPoinInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPengambilanPoinInput_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Clearing the flag here lets the next Activated reset the inputs.
        If Not Me.Visible Then bSudahAktif = False
    End Sub

    Private Sub frmPengambilanPoinInput_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        Simpan()
    End Sub

    Private Function SqlStr(ByVal sValue As String) As String
        ' Doubles backslashes and single quotes so the value can sit inside a quoted SQL literal;
        ' for example, O'Ra\x becomes O''Ra\\x.
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub Simpan()
        If txtPelanggan.Text = "" Then
            MsgBox("Pelanggan tidak boleh kosong", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            txtPelanggan.Focus()
            Exit Sub
        End If
        If bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'") = False Then
            MsgBox("Salah pengisian kode di kolom pelanggan.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            txtPelanggan.Focus()
            Exit Sub
        End If
        ' A zero balance stops the save before the amount check, because there is nothing to take.
        If txtTotalPoin.Value = 0 Then
            MsgBox("Tidak ada poin yang bisa diambil.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            txtTotalPoin.Focus()
            Exit Sub
        End If
        ' Taking exactly the balance is allowed: a balance of 50 accepts 50 but rejects 51.
        If txtAmbilPoin.Value > txtTotalPoin.Value Then
            MsgBox("Ambil Poin tidak boleh lebih besar dari Sisa Total Poin.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            txtAmbilPoin.Focus()
            Exit Sub
        End If

        ' The invoice number is read from frmPengambilanPoin's txtFaktur, so that form must hold
        ' the current invoice. POIN is written as a quoted literal.
        sSQL = "INSERT INTO TAMBILPOINB(NO_FAKTUR,PELANGGAN,NPELANGGAN,POIN) VALUES ("
        sSQL = sSQL & "'" & SqlStr(frmPengambilanPoin.txtFaktur.Text) & "','" & SqlStr(txtPelanggan.Text) & "','" & SqlStr(txtNamaPelanggan.Text) & "','" & txtAmbilPoin.Value & "')"
        ExecuteSQL(sSQL)
        ' After the grid is refreshed, the inputs are cleared so another customer can be entered
        ' without closing the form.
        frmPengambilanPoin.RefreshGrid(frmPengambilanPoin.txtFaktur.Text)
        txtPelanggan.Text = ""
        txtTotalPoin.Value = 0
        txtAmbilPoin.Value = 0
        txtPelanggan.Focus()
    End Sub


    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If txtPelanggan.Properties.ReadOnly Then Exit Sub
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, ModuleProject.eJTrans.Master, "", "") Then
            ' sValues(1) is the chosen KODE, the second column in the prompt's SELECT list.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' This runs on every edit. An unknown code gives an empty name. The balance is updated
        ' only for a valid code, so with an invalid code the previous balance stays on screen.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'", "NAMA", "").ToString()
        If bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'") Then
            txtTotalPoin.Value = GetPoinPelanggan(txtPelanggan.Text)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If txtPelanggan.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' Or is not short-circuited, so the lookup also runs when the field is empty. An empty
            ' or unknown code opens the prompt, and a valid code moves focus to the amount field.
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'") = False Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, ModuleProject.eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                End If
            Else
                txtAmbilPoin.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the prompt whatever code is already entered.
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAmbilPoin_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAmbilPoin.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the amount field saves, with the same checks as the Simpan button.
            Simpan()
        End If
    End Sub
End Class
