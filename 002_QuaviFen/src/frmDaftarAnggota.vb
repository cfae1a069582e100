' Registers a member ID by downloading the text file named after the entered ID to a file of the
' same name at the root of drive C. Each line of that file is passed through Encrypt_Word and
' appended after the ID with semicolons. The whole string is passed through Encrypt_Word again and
' stored with SaveSetting under the Licensed section. Both the button and the Enter key run the
' same ProsesAnggota routine. Any exception while downloading, reading or saving shows the
' not-registered message.
Imports System.IO
Imports BELREVEX.CELLULAR
Public Class frmDaftarAnggota
    Shared CON As MySql.Data.MySqlClient.MySqlConnection
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ProsesAnggota()
    End Sub
    Private Sub ProsesAnggota()
        ' An empty ID stops here, before any download or file access.
        If TextEdit1.Text = "" Then
            MsgBox("Isi ID Anggota dahulu", MsgBoxStyle.Information)
            Return
        End If
        Dim client As New Net.WebClient
        sSQL = "http://www.vendor.example/MASA_AKTIF/" & TextEdit1.Text & ".txt"
        'BACA AUTH ID USER INPUT
        Try
            ' An earlier local copy is deleted first, so the file read below holds only the new
            ' download.
            If My.Computer.FileSystem.FileExists("C:\" & TextEdit1.Text & ".txt") = True Then
                My.Computer.FileSystem.DeleteFile("C:\" & TextEdit1.Text & ".txt")
            End If
            client.DownloadFile(sSQL, "C:\" & TextEdit1.Text & ".txt")
            Dim sr As New StreamReader("C:\" & TextEdit1.Text & ".txt")
            Dim txt As String
            ' For example, ID A1 with lines x and y builds "A1;" then "A1;" & Encrypt_Word("x") &
            ' ";" and so on, ending with a trailing semicolon.
            Dim nID As String = TextEdit1.Text & ";"
            Do
                txt = sr.ReadLine
                If txt Is Nothing Then
                    Exit Do
                Else
                    nID = nID & Encrypt_Word(txt) & ";"
                End If
            Loop
            sr.Close()
            SaveSetting(sID & CommandLineArgs(0), "Licensed", "ID2", Encrypt_Word(nID))
            MsgBox("ID berhasil didaftarkan", MsgBoxStyle.Information, "BELREVEX.CELLULAR")
            ' The subscription form reloads its active period after the setting is written and
            ' before this form closes.
            frmInfoLangganan.GetMasaAktif()
            Me.Close()
            Return
        Catch ex As Exception
            MsgBox("ID Anggota belum terdaftar. Silahkan hubungi Customer service kami untuk penjelasan lebih lanjut.", MsgBoxStyle.Information)
            Return
        End Try
    End Sub
    Private Sub frmDaftarAnggota_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TextEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProsesAnggota()
        End If
    End Sub
End Class
