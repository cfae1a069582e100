' Generates a batch of random eight-character verification codes, stores each new one in table
' mVerifikasi and lists an encrypted printable form of it in txtMemo. Button1 runs the generation
' and draws every character through NextSecureIndex. Button2 then writes whatever txtMemo holds to
' a text file.
Imports System.Text
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports System.IO
Imports System.Security.Cryptography
Public Class frmKodeVerifikasi
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Requests above 1000 are refused and focus returns to the count field, with nothing
        ' deleted or generated.
        If txtJumlahKode.Value > 1000 Then
            MsgBox("Jumlah kode yang bisa di buat maksimal 1000 kode", vbInformation)
            txtJumlahKode.Focus()
        Else
            ' Rows flagged 'Y' are removed before each run, while newly inserted codes get the
            ' flag 'N'.
            sSQL = "DELETE FROM mVerifikasi WHERE FLAG='Y'"
            CELLULAR.ExecuteSQL(sSQL)
            Dim charSet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
            Dim rg As RandomNumberGenerator = New RNGCryptoServiceProvider()
            Dim strPw As StringBuilder = New StringBuilder
            Dim strKode As String = ""
            Dim strKodeCetak As String = ""
            txtMemo.Text = ""
            For i = 1 To txtJumlahKode.Value
                strKode = ""
                For ll = 1 To 8
                    Dim val1 As Integer = NextSecureIndex(rg, charSet.Length)
                    strPw.Append(charSet.Substring(val1, 1))
                    strKode &= charSet.Substring(val1, 1)
                Next
                ' A code is stored and listed only when this check fails. Otherwise that iteration
                ' is dropped rather than retried, so fewer codes than requested may appear.
                If Not bValidFieldValue("mVerifikasi", "KODE='" & strKode.ToString & "'") Then
                    sSQL = "INSERT INTO mVerifikasi(KODE,FLAG) VALUES ('" & strKode.ToString & "','N')"
                    CELLULAR.ExecuteSQL(sSQL)
                    ' The loop counter is placed between the two halves, so code ABCD1234 at i = 7
                    ' prints as ABCD71234.
                    strKodeCetak = strKode.Substring(0, 4) & i.ToString & strKode.Substring(4, 4)
                    txtMemo.Text &= Encrypt_Word(strKodeCetak) & vbCrLf
                End If
            Next
        End If
    End Sub

    Private Shared Function NextSecureIndex(rng As RandomNumberGenerator, maxValue As Integer) As Integer
        Dim bytes(3) As Byte
        ' Only values below the largest multiple of maxValue are kept, so every index is equally
        ' likely. For 36: 4294967295 Mod 36 = 3, so limit = 4294967292 = 36 * 119304647.
        Dim limit As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(maxValue))
        Dim value As UInteger
        Do
            rng.GetBytes(bytes)
            value = BitConverter.ToUInt32(bytes, 0)
        Loop While value >= limit
        Return CInt(value Mod CUInt(maxValue))
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '' creates a new file with the file name that you enter 
        Dim NewFile2 As StreamWriter
        SaveFileDialog1.Filter = "Files.txt (*.txt)|*.txt"
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NewFile2 = File.CreateText(SaveFileDialog1.FileName)
            ''''''Save File Disini''''''
            NewFile2.WriteLine((GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "")).ToString & "  " & Now.ToString("dd/MM/yyyy HH:mm:ss") & vbCrLf & txtMemo.Text)
            NewFile2.Close()
            Process.Start("Notepad.exe", SaveFileDialog1.FileName)
        End If

    End Sub

End Class
