''' <summary>
''' The login that the splash hands on to when MSYSTEM.STARTUP is not 0 (frmLogin otherwise), with
''' panels for the login, the licence and the database connection, which frmChangeServer (the
''' Server button) fills and switches. The login checks the user against MLOGIN and opens the main
''' window; this form stays hidden behind it, and the main window closes it on closing, which ends
''' the program. The database panel stores the whole connection.
''' </summary>
Public Class frmLogin2

    Private Sub cmdLogin_Click(sender As Object, e As EventArgs) Handles cmdLogin.Click
        If Not frmLogin.CekLogin(txtUserName.Text, txtPassword.Text) Then
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If
        frmUtama.Show()
        Hide()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs) Handles cmdBatal.Click
        Close()
    End Sub

    Private Sub cmdServer_Click(sender As Object, e As EventArgs) Handles cmdServer.Click
        frmChangeServer.ShowDialog(Me)
    End Sub

    Private Sub cmdSimpanDB_Click(sender As Object, e As EventArgs) Handles cmdSimpanDB.Click
        If frmConnectDB.SimpanKoneksi(txtServer.Text, txtPort.Text, txtUser.Text, txtPass.Text, txtDatabase.Text) Then
            panelDatabase.Visible = False
            panelLogin.Visible = True
        End If
    End Sub
End Class
