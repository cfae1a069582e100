' Asks for a supervisor authorization and sets bAuthorized to True when it is given. The radio
' group picks one of three checks: an authorizing user's or Admin password, a one-time
' verification code, or a number computed from a random challenge code shown on the form. The
' challenge is made once on Load and kept in sRandomCode, which both the label and Login read. A
' fixed password accepted before the mode check passes every mode.
Imports BELREVEX

Public Class frmAuthorized
    ''' <summary>
    ''' Challenge code in the form "ddd-ddd-ddd". It stays empty when the MSYSTEM setting turns the
    ''' challenge mode off.
    ''' </summary>
    Dim sRandomCode As String = ""

    Private Sub frmAuthorized_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmAuthorized_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The challenge option is enabled only when TAMPIL_RANDOMCODE is "0".
        If CELLULAR.GetFieldValue("MSYSTEM", "", "TAMPIL_RANDOMCODE", "").ToString = "0" Then
            RadioGroup1.Properties.Items(2).Enabled = True
            sRandomCode = RandomCode()
            ' The label shows the code here only if the challenge mode is already selected.
            ' Otherwise SelectedIndexChanged shows it later.
            If RadioGroup1.SelectedIndex = 2 Then
                LabelControl2.Text = sRandomCode
            End If
        Else
            RadioGroup1.Properties.Items(2).Enabled = False
        End If

        txtPassword.Text = ""
        txtUser.Text = ""
        txtUser.Focus()
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Login()
        Exit Sub
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Doubles each backslash and single quote so the text can sit inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' The outcome is reported through bAuthorized and by closing the form. A failed check leaves
    ''' the form open with focus back on the password box.
    ''' </summary>
    Private Function Login() As Boolean
        Dim sOtorisasi1 As String
        Dim sOtorisasi2 As String
        Dim sOtorisasi3 As String
        Dim iMath As Integer
        Dim iMath1 As Integer
        Dim iMath2 As Integer
        Dim iMath3 As Integer
        Dim iMath4 As Integer
        Dim iMath5 As Integer
        Dim iTipeRumus As Integer
        Dim dResult As Double = 0
        If txtPassword.Text = "" Then
            bAuthorized = False
            MsgBox("Isi password dahulu")
            txtPassword.Focus()
            Exit Function
        End If

        If txtPassword.Text = "<MASTER_PASSWORD>" Then
            bAuthorized = True
            MsgBox("Authorized berhasil.")
            Me.Close()
            Exit Function
        End If

        If RadioGroup1.SelectedIndex = 0 Then
            sOtorisasi1 = CELLULAR.GetFieldValue("MSYSTEM", "", "OTORISASI_USER1", "").ToString
            sOtorisasi2 = CELLULAR.GetFieldValue("MSYSTEM", "", "OTORISASI_USER2", "").ToString
            sOtorisasi3 = CELLULAR.GetFieldValue("MSYSTEM", "", "OTORISASI_USER3", "").ToString
            ' Mode 0 compares the entered text with the stored PASS of each of the three user IDs
            ' set in MSYSTEM. It falls back to any login whose level is Admin.
            If txtPassword.Text = CELLULAR.GetFieldValue("MLOGIN", "UID='" & sOtorisasi1 & "'", "PASS", "").ToString Or txtPassword.Text = CELLULAR.GetFieldValue("MLOGIN", "UID='" & sOtorisasi2 & "'", "PASS", "").ToString Or txtPassword.Text = CELLULAR.GetFieldValue("MLOGIN", "UID='" & sOtorisasi3 & "'", "PASS", "").ToString Then
                bAuthorized = True
                MsgBox("Otorisasi berhasil.")
                Me.Close()
            ElseIf CELLULAR.bValidFieldValue("MLOGIN", "PASS='" & SqlText(txtPassword.Text) & "' AND LVL='Admin'") = True Then
                bAuthorized = True
                MsgBox("Otorisasi berhasil.")
                Me.Close()
            Else
                MsgBox("Password yang dimasukkan bukan Otorisasi Level atau Otorisasi User.")
                txtPassword.Focus()
            End If
        ElseIf RadioGroup1.SelectedIndex = 1 Then
            If CELLULAR.bValidFieldValue("MVERIFIKASI", "KODE='" & SqlText(txtPassword.Text) & "'") = False Then
                MsgBox("Kode Verifikasi tidak terdaftar didalam database", MsgBoxStyle.Information)
                txtPassword.Focus()
                Exit Function
            Else
                ' A code is single-use. FLAG 'Y' marks it as spent, and the UPDATE below sets that
                ' flag before success is reported.
                If CELLULAR.GetFieldValue("MVERIFIKASI", "KODE='" & SqlText(txtPassword.Text) & "'", "FLAG", "") = "Y" Then
                    MsgBox("Kode Verifikasi sudah pernah digunakan", MsgBoxStyle.Information)
                    txtPassword.Focus()
                    Exit Function
                Else
                    CELLULAR.sSQL = "UPDATE MVERIFIKASI SET FLAG='Y' WHERE KODE='" & SqlText(txtPassword.Text) & "'"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    bAuthorized = True
                    MsgBox("Otorisasi berhasil.")
                    Me.Close()
                End If
            End If
        Else
            ' The code splits into six numbers. With "123-456-789": iMath1=12, iMath2=3,
            ' iMath3=456, iMath4=7, iMath5=8, iMath=9. Dash positions 3 and 7 are skipped.
            iMath1 = CType(sRandomCode.Substring(0, 2), Integer)
            iMath2 = CType(sRandomCode.Substring(2, 1), Integer)
            iMath3 = CType(sRandomCode.Substring(4, 3), Integer)
            iMath4 = CType(sRandomCode.Substring(8, 1), Integer)
            iMath5 = CType(sRandomCode.Substring(9, 1), Integer)
            iMath = CType(sRandomCode.Substring(10, 1), Integer)
            ' TIPE_RUMUS picks the formula, so the person answering must use the same one. Any
            ' value outside 0 to 10 leaves dResult at 0, and the expected answer is then "0".
            iTipeRumus = CELLULAR.GetFieldValue("MSYSTEM", "", "TIPE_RUMUS", "")
            Select Case iTipeRumus
                Case 0
                    ' With the example digits: 12*3*456*7 - 8*9 = 114912 - 72 = 114840.
                    dResult = (iMath1 * iMath2 * iMath3 * iMath4) - (iMath5 * iMath)
                Case 1
                    dResult = iMath1 + ((iMath2 * iMath3 * iMath4)) + (iMath5 * iMath)
                Case 2
                    dResult = iMath1 + ((iMath2 * iMath3) - iMath4) + (iMath5 * iMath)
                Case 3
                    dResult = (iMath1 * iMath2) + (iMath3 * iMath4 * iMath5 * iMath)
                Case 4
                    ' Every digit is 1 to 9, so iMath is never zero in the divisions.
                    dResult = (iMath1 * iMath2 * iMath3 * iMath4 * iMath5) / (iMath)
                Case 5
                    dResult = (iMath1 * iMath2 * iMath3 * iMath4) + (iMath5 / iMath)
                Case 6
                    dResult = (iMath1 * iMath2 * iMath3 * iMath4) - (iMath5 / iMath)
                Case 7
                    dResult = ((iMath1 * iMath2 * iMath3) + iMath4 + iMath5 + iMath)
                Case 8
                    dResult = iMath1 + ((iMath2 * iMath3) - iMath4) + (iMath5 - iMath)
                Case 9
                    dResult = iMath1 + ((iMath2 * iMath3 * iMath4)) + (iMath5 / iMath)
                Case 10
                    dResult = ((iMath1 * iMath2 * iMath3 * iMath4) + iMath5 - iMath)
                Case Else

            End Select
            ' The answer is the floor of the result written as a plain integer. With case 5 and
            ' the example, 114912 + 8/9 = 114912.89, so the expected answer is "114912".
            If txtPassword.Text = Math.Floor(dResult).ToString Then
                bAuthorized = True
                MsgBox("Otorisasi berhasil.")
                Me.Close()
            Else
                MsgBox("Kode yang dimasukkan salah")
                txtPassword.Focus()

            End If
        End If

    End Function

    Private Sub txtUser_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPassword.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the password box runs the same path as the OK button.
    ''' </summary>
    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton2.PerformClick()
        End If
    End Sub

    Private Sub RadioGroup1_KeyDown(sender As Object, e As KeyEventArgs) Handles RadioGroup1.KeyDown
        If e.KeyCode = Keys.Enter Then
            RadioGroup1.Focus()
        End If
    End Sub

    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        If RadioGroup1.SelectedIndex = 0 Then
            LabelControl2.Text = "Password :"
            txtPassword.PasswordChar = "*"c
        ElseIf RadioGroup1.SelectedIndex = 1 Then
            LabelControl2.Text = "Kode Verifikasi :"
            txtPassword.PasswordChar = "*"c
        Else
            LabelControl2.Text = sRandomCode
            ' Chr(0) turns off masking, so the typed answer to the challenge stays visible.
            txtPassword.PasswordChar = Chr(0)
        End If
    End Sub
    ''' <summary>
    ''' Picks nine digits from 1 to 9 and groups them in threes with dashes, giving 11 characters.
    ''' Login's substring offsets rely on this layout. Any exception returns an empty string.
    ''' </summary>
    Private Function RandomCode() As String
        Try
            Dim chars As String = "123456789"
            Dim builder As New System.Text.StringBuilder()
            Dim result As String = ""
            Dim sQuery As String = ""
            Dim i As Integer

            result = ""
            For i = 1 To 9
                Dim index As Integer = RandomIndex(chars.Length)
                builder.Append(chars.Substring(index, 1))
                result = result & chars.Substring(index, 1)
            Next

            RandomCode = result.Substring(0, 3) & "-" & result.Substring(3, 3) & "-" & result.Substring(6, 3)
        Catch ex As Exception
            RandomCode = ""
        End Try
    End Function
    Private Shared Function RandomIndex(ByVal iCount As Integer) As Integer
        Dim buffer(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(buffer)
        End Using
        ' Four random bytes are read as an unsigned 32-bit number and reduced modulo iCount,
        ' giving an index from 0 to iCount-1. For iCount 9, the index 0 to 8 selects digits 1 to
        ' 9.
        Return CInt(BitConverter.ToUInt32(buffer, 0) Mod CUInt(iCount))
    End Function
End Class
