''' <summary>
''' Sets the sub-account (SUB_PERKIRAAN) of one warehouse in MGUDANG, or of every warehouse when the
''' code is "#ALL". The box opens the sub-account picker and shows the sub-account's name beside it.
''' frmSettingAkunMaster fills the boxes and shows this window.
''' </summary>
Public Class setingAkunGudangvb

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub setingAkunGudangvb_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the sub-account to the warehouse, or to every warehouse for "#ALL", and refreshes the
    ''' list of the settings window before closing.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            ExecuteSQLParam("UPDATE MGUDANG SET SUB_PERKIRAAN=@p0" & If(txtKode.Text = "#ALL", "", " WHERE KODE=@p1"), txtAccount2.Text, txtKode.Text)
            frmSettingAkunMaster.RefreshGudang()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtAccount2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, New String() {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtAccount2.Text = sValues(1)
        End If
    End Sub

    Private Sub txtAccount2_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount2.EditValueChanged
        txtNamaAccount2.Text = setingAkunKelBarang.NamaAkun("SELECT NAMA FROM MSUBPERKIRAAN WHERE KODE=@p0", txtAccount2.Text)
    End Sub

    ''' <summary>
    ''' The box is emptied on every close, so "#ALL" starts from an empty box the next time.
    ''' </summary>
    Private Sub setingAkunGudangvb_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        txtAccount2.Text = ""
    End Sub
End Class
