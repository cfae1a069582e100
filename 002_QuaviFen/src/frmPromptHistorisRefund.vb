' RefreshGrid loads the refunds of the given serial into the grid with a parameterized query; a
' display-text handler numbers the rows, and both the close button and Escape close the form.
Imports MySql.Data.MySqlClient

''' <summary>
''' Lists every purchase refund of one serial number, newest first, beside the approval prompt
''' that frmNewSN opens when a serial is refunded again.
''' </summary>
Public Class frmPromptHistorisRefund

    Public Sub RefreshGrid(ByVal sSN As String)
        Try
            txtSN.Text = sSN
            ' A refund line appears only when one of its serial rows matches; when no supplier
            ' master row exists, the supplier column falls back to the raw supplier code.
            Dim da As New MySqlDataAdapter("SELECT A.NO_NOTA,A.TGL,IFNULL(S.NAMA,A.SUPP) AS SUPPLIER,B.HARGA " &
                                           "FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA " &
                                           "INNER JOIN TREFUNDBELIC C ON B.NO_NOTA=C.NO_NOTA AND B.RECNUM=C.RECNUM_BARANG " &
                                           "LEFT JOIN MSUPPLIER S ON A.SUPP=S.KODE WHERE C.SN=@SN ORDER BY A.TGL DESC", CN)
            da.SelectCommand.Parameters.AddWithValue("@SN", sSN)
            Dim dt As New DataTable
            da.Fill(dt)
            grdGrid.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        ' Rows not taken from the data source have a negative index and keep their own text; index
        ' 0 shows "1.".
        If e.Column.Name = "ROW_NO" AndAlso e.ListSourceRowIndex >= 0 Then
            e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmPromptHistorisRefund_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
