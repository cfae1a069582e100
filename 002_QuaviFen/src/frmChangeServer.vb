' Lets the user point the program at a different MySQL server, using registry settings keyed by
' sID plus the first command-line argument. TestDatabase builds a connection from the server typed
' here and the saved port, user, password and database, and reports whether it opens. The save and
' test buttons both call it through the shared sSQL and CN. The other buttons close the form after
' setting up frmLogin2's fields and choosing which of its panels shows.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmChangeServer

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        With frmLogin2
            ' All fields come from the saved settings, so frmLogin2's database panel shows the
            ' stored values, not anything typed here.
            .txtServer.Text = GetSetting(sID & CommandLineArgs(0), "Database", "Server", "")
            .txtPort.Text = GetSetting(sID & CommandLineArgs(0), "Database", "Port", "")
            .txtUser.Text = GetSetting(sID & CommandLineArgs(0), "Database", "User", "")
            .txtPass.Text = Decrypt_Word(GetSetting(sID & CommandLineArgs(0), "Database", "Password", ""))
            .txtDatabase.Text = GetSetting(sID & CommandLineArgs(0), "Database", "Database", "")
            .panelLogin.Visible = False
            .panelLicense.Visible = False
            .panelDatabase.Visible = True
        End With
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Select Case TestDatabase()
            Case True
                ' Only the server is saved, because the other values TestDatabase used were
                ' already the saved ones.
                SaveSetting(sID & CommandLineArgs(0), "Database", "Server", txtServer.Text)
                With frmLogin2
                    .panelLogin.Visible = True
                    .panelLicense.Visible = False
                    .panelDatabase.Visible = False
                End With

            Case False
                With frmLogin2
                    MsgBox("Test Connection Failed", MsgBoxStyle.Exclamation, "Error")
                    ' The failed server is kept so it can be corrected on frmLogin2's database
                    ' panel, while the other fields come from saved settings.
                    .txtServer.Text = txtServer.Text
                    .txtPort.Text = GetSetting(sID & CommandLineArgs(0), "Database", "Port", "")
                    .txtUser.Text = GetSetting(sID & CommandLineArgs(0), "Database", "User", "")
                    .txtPass.Text = Decrypt_Word(GetSetting(sID & CommandLineArgs(0), "Database", "Password", ""))
                    .txtDatabase.Text = GetSetting(sID & CommandLineArgs(0), "Database", "Database", "")
                    .panelLogin.Visible = False
                    .panelLicense.Visible = False
                    .panelDatabase.Visible = True
                End With
        End Select
        Me.Close()
    End Sub

    Private Function TestDatabase() As Boolean
        Try
            sSQL = "server = " & txtServer.Text & "; "
            sSQL = sSQL & "Port = " & GetSetting(sID & CommandLineArgs(0), "Database", "Port", "") & "; "
            sSQL = sSQL & "User ID = " & GetSetting(sID & CommandLineArgs(0), "Database", "User", "") & "; "
            sSQL = sSQL & "password = " & Decrypt_Word(GetSetting(sID & CommandLineArgs(0), "Database", "Password", "")) & "; "
            sSQL = sSQL & "database = " & GetSetting(sID & CommandLineArgs(0), "Database", "Database", "") & " "

            CN = New MySqlConnection(sSQL)
            If CN.State = ConnectionState.Open Then CN.Close()
            CN.Open()
            ' True only once Open succeeds; any exception, including a malformed string, returns
            ' False.
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' This runs after either Return, so a successful test connection is not left open.
            CN.Close()
        End Try
    End Function

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' This only reports the result; nothing is saved and the form stays open.
        Select Case TestDatabase()
            Case True
                MsgBox("Test Connection Success", MsgBoxStyle.Information, "Message")
            Case False
                MsgBox("Test Connection Failed", MsgBoxStyle.Exclamation, "Error")
        End Select
    End Sub
End Class
