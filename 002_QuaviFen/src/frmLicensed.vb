Imports BELREVEX.CELLULAR

''' <summary>
''' The licence prompt of the start. It shows this computer's ID (its drive serial) and takes a
''' licence key file (File.key), one field a line, as CELLULAR.CekKeyLicensed reads them: line 0
''' the setup date, line 4 the licence itself. A key that CekKeyLicensed refuses is refused here;
''' an accepted one is stored where CELLULAR's check reads it (Setup\Tanggal, Licensed\ID) with
''' the fields that it returns (Licensed\ID2, through Encrypt_Word).
''' </summary>
Public Class frmLicensed

    Private Sub frmLicensed_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtComputerID.Text = GetDriveSerialNumber("C").ToString
    End Sub

    Private Sub txtFile_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFile.ButtonClick
        Using dlg As New OpenFileDialog With {.Filter = "File key (*.key)|*.key|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If Not IO.File.Exists(txtFile.Text) Then
            MsgBox("Pilih file key lisensi dahulu.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim sKey As String() = IO.File.ReadAllLines(txtFile.Text)
        Dim sResult As String = CekKeyLicensed(sKey)
        If sResult.StartsWith("0;") Then
            MsgBox(sResult.Substring(2), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        SaveSetting(sID & CL, "Setup", "Tanggal", sKey(0))
        SaveSetting(sID & CL, "Licensed", "ID", sKey(4))
        SaveSetting(sID & CL, "Licensed", "ID2", Encrypt_Word(sResult))
        MsgBox("Lisensi telah disimpan.", MsgBoxStyle.Information, Me.Text)
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
