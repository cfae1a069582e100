' Adds a MPECAHAN row for the item open on frMBARANG, using its KLP, KODE and NAMA plus the two
' values typed here. Enter moves from txtNilaiPecahan to txtHPP, and Enter on txtHPP or the button
' saves.
Imports BELREVEX

Public Class frmTambahPecahan
    Private Sub frmTambahPecahan_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Call Simpan()
    End Sub

    Private Sub txtNilaiPecahan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilaiPecahan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHPP.Focus()
        End If
    End Sub

    Private Sub txtHPP_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHPP.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Simpan()
        End If
    End Sub

    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' Doubles backslashes and single quotes so text fits inside single-quoted SQL literals,
        ' e.g. O'Neil becomes O''Neil.
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub Simpan()
        Try
            ' Zero counts as empty, so neither value can be saved as zero.
            If txtNilaiPecahan.Value = 0 Then
                MsgBox("Nilai Pecahan tidak boleh kosong", vbInformation)
                txtNilaiPecahan.Focus()
                Exit Sub
            End If
            If txtHPP.Value = 0 Then
                MsgBox("HPP tidak boleh kosong", vbInformation)
                txtHPP.Focus()
                Exit Sub
            End If
            sSQL = "INSERT INTO MPECAHAN(KLP,KODE,NAMA,PECAHAN,HPP) VALUES (" & vbCrLf
            ' Numbers use the invariant culture so a decimal comma can't split the VALUES list.
            sSQL = sSQL + "'" & SqlText(frMBARANG.txtKlp.Text) & "','" & SqlText(frMBARANG.txtKode.Text) & "','" & SqlText(frMBARANG.txtNama.Text & " " & txtNilaiPecahan.Value.ToString) & "'," & txtNilaiPecahan.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")" & vbCrLf

            Call ExecuteSQL(sSQL)

            ' An exception from the insert skips this reset and shows no message.
            frMBARANG.RefreshGridPecahan()
            txtNilaiPecahan.Value = 0
            txtHPP.Value = 0
            txtHPP.Focus()

        Catch ex As Exception

        End Try
    End Sub
End Class
