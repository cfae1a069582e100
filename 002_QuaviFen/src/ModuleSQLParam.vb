Imports MySql.Data.MySqlClient

''' <summary>
''' ExecuteSQL with its values passed as parameters: @p0, @p1 ... take the values in the order
''' given. It opens CELLULAR's connection the way ExecuteSQL does, so the same licence check runs
''' first, and it returns the number of rows the statement matched, or -1 when it did not run.
''' </summary>
Module ModuleSQLParam
    Public Function ExecuteSQLParam(ByVal sQuery As String, ByVal ParamArray oValues() As Object) As Integer
        Dim sState() As String = OpenConnection().Split(";"c)
        If sState(0) = "0" OrElse sState(0) = "1" Then
            MsgBox(sState(sState.Length - 1))
            Return -1
        End If
        Dim cmd As New MySqlCommand(sQuery, CN)
        Try
            For i As Integer = 0 To oValues.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, oValues(i))
            Next
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return -1
        Finally
            cmd.Dispose()
            CN.Close()
        End Try
    End Function
End Module
