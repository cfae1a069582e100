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
        If SimpanKoneksi(txtServer.Text, txtPort.Text, txtUser.Text, txtPassword.Text, txtDatabase.Text) Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Stores a connection where OpenConnection reads it and tries it, telling the user how it
    ''' went; also the save of frmLogin2's database panel. True when the database opened.
    ''' </summary>
    Friend Shared Function SimpanKoneksi(ByVal sServer As String, ByVal sPort As String, ByVal sUser As String, ByVal sPassword As String, ByVal sDatabase As String) As Boolean
        SaveSetting(sID & CL, "Database", "Server", sServer.Trim)
        SaveSetting(sID & CL, "Database", "Port", sPort.Trim)
        SaveSetting(sID & CL, "Database", "User", sUser.Trim)
        SaveSetting(sID & CL, "Database", "Password", Encrypt_Word(sPassword))
        SaveSetting(sID & CL, "Database", "Database", sDatabase.Trim)
        Dim sResult As String() = OpenConnection().Split(";"c)
        If sResult(0) = "2" OrElse sResult(0) = "3" Then
            CN.Close()
            MsgBox("Koneksi database berhasil.", MsgBoxStyle.Information, "Koneksi Database")
            Return True
        End If
        MsgBox(sResult(1), MsgBoxStyle.Exclamation, "Koneksi Database")
        Return False
    End Function
End Class
