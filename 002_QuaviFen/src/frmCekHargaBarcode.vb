Public Class frmCekHargaBarcode
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs every time the form regains focus, not just once, so returning to it wipes the previous
    ''' result and input and puts the cursor back in the search box.
    ''' </summary>
    Private Sub frmCekHargaBarcode_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        txtCari.Focus()

        txtNama.Text = ""
        txtHJual.Value = 0
        PictureEdit1.Image = Nothing

        txtCari.Text = ""
    End Sub

    Private Sub frmCekHargaBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmCekHargaBarcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub txtCari_EditValueChanged(sender As Object, e As EventArgs) Handles txtCari.EditValueChanged

    End Sub

    ''' <summary>
    ''' Only Enter starts a lookup, and empty input is ignored, so other keys just build up the
    ''' search text.
    ''' </summary>
    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown

        If e.KeyCode = Keys.Enter Then
            If txtCari.Text = "" Then
                Exit Sub
            End If

            Try
                ' Backslashes and single quotes are doubled before quoting, so input AB'1 becomes
                ' BARCODE='AB''1'.
                Dim sFilter As String = "BARCODE='" & txtCari.Text.Replace("\", "\\").Replace("'", "''") & "'"

                ' When the filter finds no row, the name, price and picture are reset instead of
                ' keeping the last item's values.
                If BELREVEX.CELLULAR.bValidFieldValue("MBARANG", sFilter) Then
                    txtNama.Text = BELREVEX.CELLULAR.GetFieldValue("MBARANG", sFilter, "NAMA", "")
                    txtHJual.Value = BELREVEX.CELLULAR.GetFieldValue("MBARANG", sFilter, "HJUAL", "")
                    PictureEdit1.Image = BELREVEX.CELLULAR.GetImageFromDB("MBARANG", sFilter, "GAMBAR")
                Else
                    txtNama.Text = ""
                    txtHJual.Value = 0
                    PictureEdit1.Image = Nothing
                End If

                ' Cleared after each lookup, matched or not, so the next entry starts empty.
                txtCari.Text = ""
            Catch ex As Exception
                txtNama.Text = ""
                txtHJual.Value = 0
                PictureEdit1.Image = Nothing
                txtCari.Text = ""
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub
End Class
