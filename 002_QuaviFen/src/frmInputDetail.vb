' Saves the text typed in txtMemo as the SN value of one sales-detail row, then closes the form.
' The row is picked by the invoice number open in frmPenjualan2 and the row number in txtRecnum.
Imports BELREVEX.CELLULAR
Public Class frmInputDetail

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' A RECNUM that matches no row under that NO_FAKTUR changes nothing, but the form still
        ' closes.
        sSQL = "UPDATE TJUALB SET SN='" & SqlText(txtMemo.Text) & "' WHERE NO_FAKTUR='" & SqlText(frmPenjualan2.txtFaktur.Text) & "' AND RECNUM='" & SqlText(txtRecnum.Text) & "'"
        ExecuteSQL(sSQL)
        Me.Close()
    End Sub

    Private Sub frmInputDetail_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Doubles backslashes first and then single quotes, so "O'Ne\il" becomes "O''Ne\\il" before it
    ''' is placed between quotes.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

End Class
