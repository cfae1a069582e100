' Edits the point-of-sale defaults kept in MSYSTEM (general customer code KODE_UMUM, default
' warehouse GD9, payment type TIPE_BAYAR_POS), plus the salesman stored on that customer's
' MPELANGGAN row. On load each box is filled from the database, and each code box's
' EditValueChanged handler looks up the matching NAMA for its companion name box. Codes are picked
' through ShowPrompt lookups, opened by the box button, by F1, or by Enter on an unknown code, and
' the chosen code is read from sValues. Saving checks the four codes in a fixed order, focusing
' the first bad one, then runs two UPDATEs and closes the form.
Imports QuaviFen.ModulGlobal
Imports BELREVEX.CELLULAR

Public Class frmPOS2Setting
    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString so it can sit inside the single-quoted SQL
    ''' literals built throughout the form; Nothing is passed back unchanged.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    Private Sub frmPOS2Setting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Key code 27 is Escape, which closes the form without saving, the same as SimpleButton1.
        If e.KeyCode = 27 Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPOS2Setting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtPelangganUmum.Text = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString()
        Me.txtGD9.Text = GetFieldValue("MSYSTEM", "", "GD9", "").ToString()
        Me.txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(Me.txtPelangganUmum.Text) & "'", "SALESMAN", "").ToString()
        Me.txtTipeBayar.Text = GetFieldValue("MSYSTEM", "", "TIPE_BAYAR_POS", "").ToString()


    End Sub


#Region "PERINTAH PENCARIAN"
    Private Sub txtPelangganUmum_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelangganUmum.ButtonClick
        ' The prompt lists only customers flagged PELANGGAN_UMUM='1', but the Enter check and the
        ' save check accept any MPELANGGAN code.
        If ShowPrompt("Prompt Pelanggan",
               "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE PELANGGAN_UMUM='1'",
               "MPELANGGAN", {"Nama", "Kode", "Alamat"},
               False, {"NAMA"}, {250, 100, 230},
               {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 1 is KODE, the second column of the prompt's SELECT NAMA,KODE,AL1.
            Me.txtPelangganUmum.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelangganUmum_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelangganUmum.EditValueChanged
        ' Every change of customer code refreshes the name and also overwrites the salesman box
        ' with that customer's stored salesman, replacing whatever salesman was entered before.
        Me.txtNamaPelangganUmum.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(Me.txtPelangganUmum.Text) & "'", "NAMA", "").ToString()
        Me.txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(Me.txtPelangganUmum.Text) & "'", "SALESMAN", "").ToString()
    End Sub

    Private Sub txtPelangganUmum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelangganUmum.KeyDown
        If e.KeyCode = 112 Then '------------------------------F1
            If ShowPrompt("Prompt Pelanggan",
               "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE PELANGGAN_UMUM='1'",
               "MPELANGGAN", {"Nama", "Kode", "Alamat"},
               False, {"NAMA"}, {250, 100, 230},
               {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtPelangganUmum.Text = sValues(1)
            End If
        ElseIf e.KeyCode = 13 Then
            If bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(Me.txtPelangganUmum.Text) & "'") Then
                Me.txtSalesman.Focus()
            Else
                If ShowPrompt("Prompt Pelanggan",
                   "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE PELANGGAN_UMUM='1'",
                   "MPELANGGAN", {"Nama", "Kode", "Alamat"},
                   False, {"NAMA"}, {250, 100, 230},
                   {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtPelangganUmum.Text = sValues(1)
                End If
            End If

        End If
    End Sub

    Private Sub txtGD9_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD9.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", {"Kode", "Daftar Gudang"}, False, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 0 is KODE here because this prompt selects KODE before NAMA.
            Me.txtGD9.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD9_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD9.KeyDown
        If e.KeyCode = 13 Then
            ' Enter on a known warehouse triggers the save button directly, ending the keyboard
            ' chain customer, salesman, warehouse, save. This check ignores TIPE, while the save
            ' check requires IFNULL(TIPE,'0')='0'.
            If bValidFieldValue("MGUDANG", "KODE='" & SqlText(Me.txtGD9.Text) & "'") Then
                Me.SimpleButton2.PerformClick()
            Else
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", {"Kode", "Daftar Gudang"}, False, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtGD9.Text = sValues(0)
                End If
            End If

        ElseIf e.KeyCode = 112 Then '------------------------------F1
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", {"Kode", "Daftar Gudang"}, False, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtGD9.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD9_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD9.EditValueChanged
        ' Only TIPE='0' warehouses get a name, so a code whose TIPE is NULL shows a blank name
        ' even though the save check still accepts it.
        Me.txtNamaGD9.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(Me.txtGD9.Text) & "' AND TIPE='0'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' The name lookup is limited to AKTIF=1, so an inactive salesman shows a blank name, yet
        ' the Enter check and the save check accept any MSALESMAN code.
        Me.txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(Me.txtSalesman.Text) & "'AND AKTIF=1", "NAMA", "").ToString()
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = 13 Then
            ' VB's Or evaluates both sides, so the database check runs even for an empty box;
            ' either an empty or an unknown code opens the prompt.
            If Me.txtSalesman.Text = "" Or Not bValidFieldValue("MSALESMAN", "KODE='" & SqlText(Me.txtSalesman.Text) & "'") Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtSalesman.Text = sValues(1)
                End If
            Else
                ' A valid salesman sends focus to the warehouse, the next field in the Enter
                ' chain.
                Me.txtGD9.Focus()
            End If
        ElseIf e.KeyCode = 112 Then '------------------------------F1
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each field is checked first for emptiness and then for existence in its master table, in the
    ''' order customer, salesman, warehouse, payment type; the first failure shows a message,
    ''' focuses that box and stops, so nothing is written until all four pass.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If Me.txtPelangganUmum.Text = "" Then
            MsgBox("Pelanggan UMUM tidak boleh kosong.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtPelangganUmum.Focus()
            Exit Sub
        End If
        If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(Me.txtPelangganUmum.Text) & "'") Then
            MsgBox("Salah kode pengisian di kolom Pelanggan UMUM.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtPelangganUmum.Focus()
            Exit Sub
        End If

        If Me.txtSalesman.Text = "" Then
            MsgBox("Salesman tidak boleh kosong.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtSalesman.Focus()
            Exit Sub
        End If
        If Not bValidFieldValue("MSALESMAN", "KODE='" & SqlText(Me.txtSalesman.Text) & "'") Then
            MsgBox("Salah kode pengisian di kolom Salesman.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtSalesman.Focus()
            Exit Sub
        End If

        If Me.txtGD9.Text = "" Then
            MsgBox("Gudang Default tidak boleh kosong.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtGD9.Focus()
            Exit Sub
        End If
        ' IFNULL makes a NULL TIPE count as '0', so such warehouses pass here although the prompt
        ' (TIPE='0') does not list them.
        If Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(Me.txtGD9.Text) & "' AND IFNULL(TIPE,'0')='0'") Then
            MsgBox("Salah kode pengisian di kolom Gudang Default.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtGD9.Focus()
            Exit Sub
        End If

        If Me.txtTipeBayar.Text = "" Then
            MsgBox("Tipe Bayar TUNAI tidak boleh kosong.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtTipeBayar.Focus()
            Exit Sub
        End If
        ' Only existence in MTIPEBAYAR is checked; the per-user exclusion applied by the
        ' payment-type prompt is not applied here.
        If Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(Me.txtTipeBayar.Text) & "'") Then
            MsgBox("Salah isi kode di kolom Tipe Bayar TUNAI.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pesan")
            Me.txtTipeBayar.Focus()
            Exit Sub
        End If

        ' The UPDATE has no WHERE clause, so it sets these three columns on every MSYSTEM row.
        ExecuteSQL("UPDATE MSYSTEM SET KODE_UMUM='" & SqlText(Me.txtPelangganUmum.Text) & "',GD9='" & SqlText(Me.txtGD9.Text) & "',TIPE_BAYAR_POS='" & SqlText(Me.txtTipeBayar.Text) & "'")
        ' The salesman is stored on the chosen customer's own record rather than in MSYSTEM, which
        ' is why the form reads it back through MPELANGGAN on load and on customer change.
        ExecuteSQL("UPDATE MPELANGGAN SET SALESMAN='" & SqlText(Me.txtSalesman.Text) & "' WHERE KODE='" & SqlText(Me.txtPelangganUmum.Text) & "'")

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing anything; edits made in the boxes are discarded.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub cboTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' The LEFT JOIN with B.KODE IS NULL keeps only payment types that have no MLOGIN_TIPEBAYAR
        ' row for the logged-in user sUserName. A type with such a row is hidden from the prompt
        ' but can still be typed in and saved.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = 13 Then
            ' An empty or unknown payment-type code opens the same filtered prompt; a known code
            ' moves focus to the save button without clicking it.
            If Me.txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(Me.txtTipeBayar.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtTipeBayar.Text = sValues(1)
                End If
            Else
                Me.SimpleButton2.Focus()
            End If
        ElseIf e.KeyCode = 112 Then '------------------------------F1
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        ' The name lookup has no per-user filter, so any MTIPEBAYAR code shows its name, including
        ' codes the prompt hides.
        Me.txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(Me.txtTipeBayar.Text) & "'", "NAMA", "").ToString()
    End Sub
#End Region

End Class
