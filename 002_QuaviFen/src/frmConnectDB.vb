Imports BELREVEX.CELLULAR

''' <summary>
''' The connection prompt of the start: the server, port, user, password and database that
''' CELLULAR.OpenConnection reads from the settings (sID &amp; CL, section "Database"; the password
''' kept through Encrypt_Word). Save stores them and tries the connection.
''' </summary>
Public Class frmConnectDB

    Private Sub frmConnectDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtServer.Text = GetSetting(sID & CL, "Database", "Server", "")
        txtPort.Text = GetSetting(sID & CL, "Database", "Port", "3306")
        txtUser.Text = GetSetting(sID & CL, "Database", "User", "")
        txtPassword.Text = Decrypt_Word(GetSetting(sID & CL, "Database", "Password", ""))
        txtDatabase.Text = GetSetting(sID & CL, "Database", "Database", "")
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SaveSetting(sID & CL, "Database", "Server", txtServer.Text.Trim)
        SaveSetting(sID & CL, "Database", "Port", txtPort.Text.Trim)
        SaveSetting(sID & CL, "Database", "User", txtUser.Text.Trim)
        SaveSetting(sID & CL, "Database", "Password", Encrypt_Word(txtPassword.Text))
        SaveSetting(sID & CL, "Database", "Database", txtDatabase.Text.Trim)
        Dim sResult As String() = OpenConnection().Split(";"c)
        If sResult(0) = "2" OrElse sResult(0) = "3" Then
            CN.Close()
            MsgBox("Koneksi database berhasil.", MsgBoxStyle.Information, Me.Text)
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox(sResult(1), MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub
End Class
