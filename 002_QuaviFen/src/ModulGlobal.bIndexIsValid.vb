' Checks whether a MySQL table has an index entry matching a caller-supplied filter by running
' SHOW INDEX on the shared connection CN.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR


Partial Friend Module ModulGlobal


    Private Function bIndexIsValid(ByVal sTable As String, ByVal sQueryWhere As String) As Boolean
        Dim cmd As New MySqlCommand
        Dim rs As MySqlDataReader = Nothing
        Dim sSQL As String = ""
        Try
            '-----------------------------------------------------------------------------------------
            ' Apertura connessione
            '-----------------------------------------------------------------------------------------
            Dim sConn() As String
            sConn = OpenConnection().Split(";"c)
            ' If the first semicolon-separated field from OpenConnection is "0" or "1", the result
            ' is False and no query runs.
            Select Case sConn(0)
                Case Is = "0", "1"
                    Return False
                Case Else
            End Select

            ' Both arguments are inserted verbatim, e.g. "t" and "Key_name='a'" give SHOW INDEX
            ' FROM t WHERE Key_name='a'.
            sSQL = "SHOW INDEX FROM " & sTable & " WHERE " & sQueryWhere
            '-----------------------------------------------------------------------------------------
            ' Lettura
            '-----------------------------------------------------------------------------------------
            cmd.Connection = CN
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            rs = cmd.ExecuteReader
            ' HasRows is read before Finally closes the reader.
            Return rs.HasRows
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If rs IsNot Nothing Then rs.Close()
            cmd.Dispose()
            If rs IsNot Nothing Then rs.Dispose()
            ' CN is closed on every exit, including the early False return.
            CN.Close()
        End Try
    End Function

End Module
