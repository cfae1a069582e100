' Reads a stored, encrypted subscription record, shows its ID, dates and days remaining, and lets
' the user register or renew. GetMasaAktif parses the record and sets iHari and the SimpleButton3
' caption, which the click handlers then use to choose what to do. Renewal downloads a file keyed
' by the shown ID, rebuilds and re-encrypts the record, saves it to the same setting and calls
' GetMasaAktif again to refresh the form.
Imports System.IO
Imports System.Net
Imports BELREVEX.CELLULAR

Public Class frmInfoLangganan
    ''' <summary>
    ''' Days left until the end date; set by GetMasaAktif and stays 0 until the form has loaded.
    ''' </summary>
    Dim iHari As Integer = 0
    Sub GetMasaAktif()
        ' The setting key joins sID with the first command-line argument; an empty default sends
        ' the form to the unregistered branch below.
        Dim sLicensed As String = BELREVEX.CELLULAR.Decrypt_Word(GetSetting(BELREVEX.CELLULAR.sID + ModulGlobal.CommandLineArgs(0), "Licensed", "ID2", "")).ToString
        If sLicensed <> "" Then
            Dim sDecrypt As String() = sLicensed.Split(";")
            ' Fields 2 and 3 are six-character ddMMyy strings; the year gets a "20" prefix, so the
            ' yy part becomes 20yy.
            Dim dTglDaftar As Date = DateSerial(20 & sDecrypt(2).ToString.Substring(4, 2), sDecrypt(2).ToString.Substring(2, 2), sDecrypt(2).ToString.Substring(0, 2))
            Dim dTglAkhir As Date = DateSerial(20 & sDecrypt(3).ToString.Substring(4, 2), sDecrypt(3).ToString.Substring(2, 2), sDecrypt(3).ToString.Substring(0, 2))
            ' Both dates are reduced to yyyy/MM/dd, so the time of day is ignored: an end date of
            ' today gives 0, and yesterday gives -1.
            iHari = DateDiff("d", Now.ToString("yyyy/MM/dd"), dTglAkhir.ToString("yyyy/MM/dd"))
            LabelControl7.Text = sDecrypt(0)
            LabelControl8.Text = sDecrypt(1)
            LabelControl9.Text = GetSetting(BELREVEX.CELLULAR.sID + ModulGlobal.CommandLineArgs(0), "Setup", "Tanggal", "")
            LabelControl10.Text = dTglDaftar.ToString("dd/MM/yyyy") + " s.d " + dTglAkhir.ToString("dd/MM/yyyy")
            LabelControl11.Text = iHari & " hari"
            ' Days 0 to 3 are the grace window, and the same window is the only time the renew
            ' button works.
            If iHari >= 0 And iHari < 4 Then
                lblInfo.Text = "Masa aktif program ini hampir habis" + Chr(13) + Chr(10) + "Segera perpanjang masa aktif untuk dapat menggunakan program ini"
            ElseIf iHari < 0 Then
                lblInfo.Text = "Masa aktif program ini sudah habis" + Chr(13) + Chr(10) + "Untuk sementara program tidak dapat digunakan" + Chr(13) + Chr(10) + "Segera hubungi customer service kami untuk memperpanjang masa aktif"
            Else
                lblInfo.Text = ""
            End If
            SimpleButton3.Text = "Perpanjang Masa Aktif"
        Else
            LabelControl7.Text = ""
            LabelControl8.Text = ""
            LabelControl9.Text = ""
            LabelControl10.Text = ""
            LabelControl11.Text = ""
            ' The button caption doubles as the mode flag that both click handlers compare
            ' against.
            SimpleButton3.Text = "Daftar Anggota"
        End If
    End Sub
    Private Sub frmInfoLangganan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetMasaAktif()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If SimpleButton3.Text = "Daftar Anggota" Then
            frmDaftarAnggota.Show(Me)
        Else
            If iHari >= 0 And iHari < 4 Then
                PerpanjangMasaAktif()
            Else
                MsgBox("Perpanjang masa aktif hanya bisa dilakukan pada saat masa tenggang", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        End
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' When unregistered or expired, the whole process ends; otherwise only this form closes.
        If SimpleButton3.Text = "Daftar Anggota" Then
            End
        ElseIf iHari >= 0 Then
            Me.Close()
        Else
            If iHari < 0 Then
                End
            End If
        End If
    End Sub
    Private Sub PerpanjangMasaAktif()
        Dim req = New System.Net.WebClient()
        sSQL = "http://www.license-server.example/MASA_AKTIF/" + LabelControl7.Text + ".txt"
        Try
            ' Any old copy is deleted first, so the file read below is the one just downloaded.
            If My.Computer.FileSystem.FileExists("C:\" & LabelControl7.Text & ".txt") = True Then
                My.Computer.FileSystem.DeleteFile("C:\" & LabelControl7.Text & ".txt")
            End If
            req.DownloadFile(sSQL, "C:\" & LabelControl7.Text & ".txt")
            Dim objFile As New StreamReader("C:\" & LabelControl7.Text & ".txt")

            Dim sLicensed As String
            ' The new record starts with the ID, then adds each downloaded line encrypted and
            ' ';'-terminated; the Nothing check stops the loop before a null line is added.
            Dim sLicense_Baru As String = LabelControl7.Text + ";"
            Do
                sLicensed = objFile.ReadLine()
                If sLicensed Is Nothing Then
                    Exit Do
                End If
                sLicense_Baru = sLicense_Baru + BELREVEX.CELLULAR.Encrypt_Word(sLicensed) + ";"
            Loop While sLicensed IsNot Nothing

            objFile.Close()
            ' The whole record is encrypted again and written to the key GetMasaAktif reads, so
            ' the refresh call shows the new dates.
            SaveSetting(BELREVEX.CELLULAR.sID + ModulGlobal.CommandLineArgs(0), "Licensed", "ID2", BELREVEX.CELLULAR.Encrypt_Word(sLicense_Baru))
            MsgBox("ID berhasil diperpanjang", MsgBoxStyle.Information, "BELREVEX.CELLULAR")
            GetMasaAktif()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
