Imports BELREVEX.CELLULAR

''' <summary>
''' SQL typed by an administrator, run on the program's database: a query that returns rows
''' (SELECT, SHOW, DESCRIBE, EXPLAIN) fills the grid, any other statement is executed.
''' </summary>
Public Class frmSQLQuery

    Private Sub cmdExecute_Click(sender As Object, e As EventArgs) Handles cmdExecute.Click
        Dim sQuery As String = txtQuery.Text.Trim
        If sQuery = "" Then Exit Sub
        Select Case sQuery.Split(New Char() {" "c, vbCr, vbLf, vbTab}, 2)(0).ToUpper
            Case "SELECT", "SHOW", "DESCRIBE", "DESC", "EXPLAIN"
                Dim ds As DataSet = GetDataSet("QUERY", sQuery)
                If ds Is Nothing Then
                    MsgBox("Query gagal dijalankan.", MsgBoxStyle.Exclamation, "SQL Query")
                Else
                    grdGrid.DataSource = ds.Tables("QUERY")
                End If
            Case Else
                ExecuteSQL(sQuery)
                grdGrid.DataSource = Nothing
        End Select
    End Sub
End Class
