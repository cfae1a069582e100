Imports MySql.Data.MySqlClient

''' <summary>
''' SQL for the service and warranty-return forms with its values sent as parameters @P0, @P1 ...
''' in the order given. Each call opens the connection through CELLULAR.OpenConnection, so the
''' licence check of every database call applies, and closes it afterwards, as ExecuteSQL does.
''' </summary>
Friend NotInheritable Class ServiceSQL

    Private Shared Function Perintah(ByVal sQuery As String, ByVal oNilai() As Object) As MySqlCommand
        Dim asKoneksi() As String = OpenConnection().Split(";"c)
        If asKoneksi(0) = "0" OrElse asKoneksi(0) = "1" Then
            MsgBox(asKoneksi(1))
            Return Nothing
        End If
        Dim cmd As New MySqlCommand(sQuery, CN)
        For i As Integer = 0 To oNilai.Length - 1
            cmd.Parameters.AddWithValue("@P" & i, If(oNilai(i), DBNull.Value))
        Next
        Return cmd
    End Function

    Friend Shared Sub Execute(ByVal sQuery As String, ByVal ParamArray oNilai() As Object)
        Try
            Using cmd As MySqlCommand = Perintah(sQuery, oNilai)
                If cmd IsNot Nothing Then cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If CN IsNot Nothing Then CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The rows of a SELECT; an empty table when the query fails or the licence check refuses.
    ''' </summary>
    Friend Shared Function Tabel(ByVal sQuery As String, ByVal ParamArray oNilai() As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using cmd As MySqlCommand = Perintah(sQuery, oNilai)
                If cmd IsNot Nothing Then
                    Using da As New MySqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If CN IsNot Nothing Then CN.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Saves one row of sTable keyed by sKunci = oKunci: an UPDATE of the columns in dKolom (and
    ''' dUbah) when the row exists, else an INSERT of the key, dKolom and the columns that fBaru
    ''' gives (called only then, so a new INPOS is drawn only for a new row). Returns True when the
    ''' row was inserted.
    ''' </summary>
    Friend Shared Function Simpan(ByVal sTable As String, ByVal sKunci As String, ByVal oKunci As Object,
                                  ByVal dKolom As Dictionary(Of String, Object),
                                  Optional ByVal fBaru As Func(Of Dictionary(Of String, Object)) = Nothing,
                                  Optional ByVal dUbah As Dictionary(Of String, Object) = Nothing) As Boolean
        Dim bBaru As Boolean = Tabel("SELECT 1 FROM " & sTable & " WHERE " & sKunci & "=@P0 LIMIT 1", oKunci).Rows.Count = 0
        Dim lNilai As New List(Of Object) From {oKunci}
        Dim lKolom As New List(Of String)
        Dim dTambah As Dictionary(Of String, Object) = If(Not bBaru, dUbah, If(fBaru Is Nothing, Nothing, fBaru()))
        For Each d As Dictionary(Of String, Object) In {dKolom, dTambah}
            If d Is Nothing Then Continue For
            For Each kv As KeyValuePair(Of String, Object) In d
                lKolom.Add(kv.Key)
                lNilai.Add(kv.Value)
            Next
        Next
        If bBaru Then
            Dim sNilai As String = "@P0"
            For i As Integer = 1 To lKolom.Count
                sNilai &= ",@P" & i
            Next
            Execute("INSERT INTO " & sTable & "(" & sKunci & "," & String.Join(",", lKolom) & ") VALUES (" & sNilai & ")", lNilai.ToArray)
        Else
            Dim asSet As New List(Of String)
            For i As Integer = 0 To lKolom.Count - 1
                asSet.Add(lKolom(i) & "=@P" & (i + 1))
            Next
            Execute("UPDATE " & sTable & " SET " & String.Join(",", asSet) & " WHERE " & sKunci & "=@P0", lNilai.ToArray)
        End If
        Return bBaru
    End Function
End Class
