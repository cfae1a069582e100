Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

''' <summary>
''' Database calls on another server than the program's own (a branch, the posting target, the
''' synchronisation partner), named by its connection string CON_STRING_MULTI, in the way that
''' CELLULAR's calls work on CN. CN_MULTI is the connection that the last OpenDB_MULTI opened.
''' </summary>
Module Database
    Public CN_MULTI As New MySqlConnection

    ''' <summary>Opens CN_MULTI on CON_STRING_MULTI; False, after a message, when it cannot.</summary>
    Public Function OpenDB_MULTI(ByVal CON_STRING_MULTI As String) As Boolean
        Try
            If CN_MULTI.State <> ConnectionState.Closed Then CN_MULTI.Close()
            CN_MULTI.ConnectionString = CON_STRING_MULTI
            CN_MULTI.Open()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "OpenDB_MULTI")
            Return False
        End Try
    End Function

    Public Function GetDataSet_MULTI(ByVal CON_STRING_MULTI As String, ByVal sTable As String, ByVal sQuery As String) As DataSet
        If Not OpenDB_MULTI(CON_STRING_MULTI) Then Return Nothing
        Try
            Return GetDataSetSingle(CN_MULTI, sTable, sQuery)
        Finally
            CN_MULTI.Close()
        End Try
    End Function

    Public Sub ExecuteSQL_MULTI(ByVal CON_STRING_MULTI As String, ByVal sSQL As String)
        If Not OpenDB_MULTI(CON_STRING_MULTI) Then Exit Sub
        Try
            ExecuteSQL_Single(CN_MULTI, sSQL)
        Finally
            CN_MULTI.Close()
        End Try
    End Sub

    ''' <summary>True when sTable holds a row that meets sQueryWhere.</summary>
    Public Function bValidFieldValue_MULTI(ByVal CON_STRING_MULTI As String, ByVal sTable As String, ByVal sQueryWhere As String) As Boolean
        Dim dst As DataSet = GetDataSet_MULTI(CON_STRING_MULTI, sTable, "SELECT * FROM " & sTable & " WHERE " & sQueryWhere & " LIMIT 1")
        Return dst IsNot Nothing AndAlso dst.Tables(sTable).Rows.Count > 0
    End Function

    ''' <summary>
    ''' As CELLULAR.GetFieldValue: sSelected of the first row of sTable that meets sSQLWhere (all
    ''' rows when it is empty), read from the column sFieldSelected (sSelected when empty); with no
    ''' row, "" for a text or date column and 0 otherwise.
    ''' </summary>
    Public Function GetFieldValue_MULTI(ByVal CON_STRING_MULTI As String, ByVal sTable As String, ByVal sSQLWhere As String, ByVal sSelected As String, Optional ByVal sFieldSelected As String = "") As Object
        If sFieldSelected = "" Then sFieldSelected = sSelected
        Try
            Dim dst As DataSet = GetDataSet_MULTI(CON_STRING_MULTI, sTable, "SELECT " & sSelected & " FROM " & sTable & If(sSQLWhere <> "", " WHERE " & sSQLWhere, ""))
            If dst.Tables(sTable).Rows.Count > 0 Then Return dst.Tables(sTable).Rows(0).Item(sFieldSelected)
            Select Case dst.Tables(sTable).Columns(sFieldSelected).DataType.Name.ToUpper
                Case "STRING", "DATETIME"
                    Return ""
                Case Else
                    Return 0
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function
End Module
