''' <summary>
''' The login that the splash opens when MSYSTEM.STARTUP is 0 (frmLogin2 otherwise): the user and
''' password are checked against MLOGIN, the session takes the user's values, and the main window
''' opens. tglUpdate holds the date of the program's last update (the program file's date), which
''' the main window's status bar shows.
''' </summary>
Public Class frmLogin

    Public Sub New()
        InitializeComponent()
        tglUpdate.DateTime = IO.File.GetLastWriteTime(Application.ExecutablePath)
    End Sub

    ''' <summary>
    ''' The sign-in of both logins: the user's MLOGIN row by its UID, and the password as typed
    ''' against PASS as it is stored (letter case counts). On success the session takes the user
    ''' name (also the cashier's), the password, the level, the theme and the branch.
    ''' </summary>
    Friend Shared Function CekLogin(ByVal sUser As String, ByVal sPass As String) As Boolean
        Dim ds As DataSet = GetDataSetParam("MLOGIN", "SELECT UID,PASS,LVL,THEMES,IFNULL(CABANG,'00') AS CABANG FROM MLOGIN WHERE UID=@p0", sUser.Trim)
        If ds Is Nothing Then Return False
        If ds.Tables("MLOGIN").Rows.Count = 0 OrElse ds.Tables("MLOGIN").Rows(0)("PASS").ToString <> sPass Then
            MsgBox("User ID atau password salah.", MsgBoxStyle.Exclamation, "Login")
            Return False
        End If
        Dim row As DataRow = ds.Tables("MLOGIN").Rows(0)
        sUserName = row("UID").ToString
        sKASIR = sUserName
        sPassword = sPass
        iLevelUser = row("LVL").ToString
        sThemes = If(row("THEMES").ToString = "", DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName, row("THEMES").ToString)
        sToko = row("CABANG").ToString
        Return True
    End Function

    Private Sub cmdLogin_Click(sender As Object, e As EventArgs) Handles cmdLogin.Click
        If Not CekLogin(txtUserName.Text, txtPassword.Text) Then
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If
        frmUtama.Show()
        CloseWithSplash()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs) Handles cmdBatal.Click
        CloseWithSplash()
    End Sub

    ''' <summary>The splash that opened this login closes with it: the program goes on with the main window, or ends.</summary>
    Private Sub CloseWithSplash()
        Dim fSplash As Form = Owner
        Close()
        If fSplash IsNot Nothing Then fSplash.Close()
    End Sub
End Class
