' Collects a customer type, a customer code and a salesman code, then starts a new transaction on
' frmPOS2 with them. PilihTipePelanggan sets the type in one place: type 1 fills the general
' customer from MSYSTEM and locks both code boxes, while types 2 and 3 clear and unlock them.
' Codes can be typed or picked through ShowPrompt lookups, and the chosen code is read back from
' sValues(1). Each code change reloads the names shown beside it. The OK button checks both codes
' against their master tables before calling frmPOS2.Tambah.
Imports BELREVEX.CELLULAR
Imports System.Data.Odbc
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors


Public Class frmPOS2Tambah

    ''' <summary>
    ''' Doubles backslashes and single quotes so a typed code can sit inside a quoted SQL literal;
    ''' for example a\'b becomes a\\''b.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

#Region "Pilihan RadioButton"
    ''' <summary>
    ''' Only 1, 2 and 3 do anything, and each maps to radio index iTipe - 1. Both code boxes are
    ''' always locked or unlocked together, which the form KeyDown handler relies on when it checks
    ''' only the customer box.
    ''' </summary>
    Public Sub PilihTipePelanggan(ByVal iTipe As Short)
        If iTipe = 1 Then
            rgTipe.SelectedIndex = 0
            txtPelangganUmum.Properties.ReadOnly = True
            txtPelangganUmum.Properties.Buttons(0).Visible = False
            txtSalesman.Properties.ReadOnly = True
            txtSalesman.Properties.Buttons(0).Visible = False
            ' Setting this text raises txtPelangganUmum_EditValueChanged, which fills the customer
            ' name and salesman before the next line sets the salesman again.
            txtPelangganUmum.Text = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString
            txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString & "'", "SALESMAN", "").ToString
        End If
        If iTipe = 2 Then
            rgTipe.SelectedIndex = 1
            txtPelangganUmum.Properties.ReadOnly = False
            txtPelangganUmum.Properties.Buttons(0).Visible = True
            txtSalesman.Properties.ReadOnly = False
            txtSalesman.Properties.Buttons(0).Visible = True
            ' Clearing the code also raises EditValueChanged, so the name and salesman lookups run
            ' again with an empty code.
            txtPelangganUmum.Text = ""
            txtSalesman.Text = ""
        End If
        If iTipe = 3 Then
            rgTipe.SelectedIndex = 2
            txtPelangganUmum.Properties.ReadOnly = False
            txtPelangganUmum.Properties.Buttons(0).Visible = True
            txtSalesman.Properties.ReadOnly = False
            txtSalesman.Properties.Buttons(0).Visible = True
            txtPelangganUmum.Text = ""
            txtSalesman.Text = ""
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The customer is checked before the salesman, and focus goes to the first box that fails, so
    ''' only one message shows per click.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click

        If txtPelangganUmum.Text = "" Then
            MsgBox("Pelanggan UMUM tidak boleh kosong.", vbExclamation, "Pesan")
            txtPelangganUmum.Focus()
            Exit Sub
        ElseIf Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelangganUmum.Text) & "'") Then
            MsgBox("Salah kode pengisian di kolom Pelanggan UMUM.", vbExclamation, "Pesan")
            txtPelangganUmum.Focus()
            Exit Sub
        End If

        If txtSalesman.Text = "" Then
            MsgBox("Salesman tidak boleh kosong.", vbExclamation, "Pesan")
            txtSalesman.Focus()
            Exit Sub
        ElseIf Not bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'") Then
            MsgBox("Salah kode pengisian di kolom Salesman.", vbExclamation, "Pesan")
            txtSalesman.Focus()
            Exit Sub
        End If

        frmPOS2.Focus()
        ' Adding 1 turns the zero-based radio index back into type 1 to 3, the same numbering
        ' PilihTipePelanggan and the TIPE lookup filter use.
        frmPOS2.Tambah(txtPelangganUmum.Text, txtSalesman.Text, rgTipe.SelectedIndex + 1)
        Me.Close()

    End Sub

    ''' <summary>
    ''' The designer sets KeyPreview, so these keys reach the form even while a child editor has
    ''' focus; the keypad digits are left to a code box that takes typing.
    ''' </summary>
    Private Sub frmPOS2Tambah_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' A code box that has focus and can be edited keeps every key except Escape. This stops
        ' numpad digits typed into a code from switching the customer type.
        If (txtPelangganUmum.ContainsFocus OrElse txtSalesman.ContainsFocus) AndAlso Not txtPelangganUmum.Properties.ReadOnly AndAlso e.KeyCode <> Keys.Escape Then Exit Sub
        Select Case e.KeyCode
            Case Keys.NumPad1 : PilihTipePelanggan(1)
            Case Keys.NumPad2 : PilihTipePelanggan(2)
            Case Keys.NumPad3 : PilihTipePelanggan(3)
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub txtPelangganUmum_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelangganUmum.ButtonClick

        ' The lookup lists only customers whose TIPE matches the selected type; index 1, for
        ' example, lists TIPE='2'. sValues(1) is KODE, the second column selected.
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE TIPE='" & rgTipe.SelectedIndex + 1 & "' "
        If ModulGlobal.ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
            New String() {"Nama", "Kode", "Alamat"}, _
            False, _
            New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
            ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then _
            txtPelangganUmum.Text = sValues(1)
    End Sub

    Private Sub txtPelangganUmum_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtPelangganUmum.EditValueChanged
        ' The customer's stored salesman overwrites whatever salesman was entered, so a salesman
        ' chosen before the customer is lost.
        txtNamaPelangganUmum.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelangganUmum.Text) & "'", "NAMA", "").ToString
        txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelangganUmum.Text) & "'", "SALESMAN", "").ToString
    End Sub

    Private Sub txtPelangganUmum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelangganUmum.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE TIPE='" & rgTipe.SelectedIndex + 1 & "' "
            If ModulGlobal.ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                New String() {"Nama", "Kode", "Alamat"}, _
                False, _
                New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then _
                txtPelangganUmum.Text = sValues(1)

        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an unknown code opens the lookup instead of moving on. A known code moves
            ' focus to the salesman box.
            If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelangganUmum.Text) & "'") Then
                sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE TIPE='" & rgTipe.SelectedIndex + 1 & "' "
                If ModulGlobal.ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                    New String() {"Nama", "Kode", "Alamat"}, _
                    False, _
                    New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                    ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then _
                    txtPelangganUmum.Text = sValues(1)
            Else
                txtSalesman.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The salesman lookup offers only rows with AKTIF=1.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", _
            New String() {"Nama", "Kode"}, _
            False, _
            New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, _
            ModulGlobal.enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") Then _
            txtSalesman.Text = sValues(1)
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSalesman.EditValueChanged
        ' The name is found only for active salesmen, so an inactive code leaves the name showing
        ' whatever GetFieldValue returns for no match.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty or unknown code opens the lookup. A known code submits through the OK
            ' button, so the keyboard path ends in the same validation as a click.
            If txtSalesman.Text = "" Or Not (bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'")) Then
                If ModulGlobal.ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", _
                    New String() {"Nama", "Kode"}, _
                    False, _
                    New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, _
                    ModulGlobal.enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") Then _
                    txtSalesman.Text = sValues(1)
            Else
                SimpleButton2.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", _
              New String() {"Nama", "Kode"}, _
              False, _
              New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, _
              ModulGlobal.enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") Then _
              txtSalesman.Text = sValues(1)
        End If
    End Sub

#End Region

    Private Sub frmPOS2Tambah_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub rgTipe_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles rgTipe.SelectedIndexChanged
        ' A mouse click on a radio goes through the same lock and default logic as the numpad
        ' keys.
        PilihTipePelanggan(rgTipe.SelectedIndex + 1)
    End Sub

    Private Sub rgTipe_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rgTipe.KeyDown
        ' Type 1 already has both codes filled automatically, so Enter submits straight away. The
        ' other types send focus to the customer box for entry.
        If e.KeyCode = Keys.Enter Then
            If rgTipe.SelectedIndex = 0 Then
                SimpleButton2.PerformClick()
            Else
                txtPelangganUmum.Focus()
            End If
        End If
    End Sub

    Private Sub frmPOS2Tambah_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Focus returns to the type selector each time the form is activated, so the
        ' numpad-then-Enter flow starts from there.
        rgTipe.Focus()
    End Sub
End Class
