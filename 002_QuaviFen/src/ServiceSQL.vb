''' <summary>
''' The save of one header row for the service and warranty-return forms, through the shared
''' ExecuteSQLParam and GetDataSetParam (values as parameters, the licence check of every call).
''' </summary>
Friend NotInheritable Class ServiceSQL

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
        Dim bBaru As Boolean = GetDataSetParam(sTable, "SELECT 1 FROM " & sTable & " WHERE " & sKunci & "=@p0 LIMIT 1", oKunci).Tables(0).Rows.Count = 0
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
            Dim sNilai As String = "@p0"
            For i As Integer = 1 To lKolom.Count
                sNilai &= ",@p" & i
            Next
            ExecuteSQLParam("INSERT INTO " & sTable & "(" & sKunci & "," & String.Join(",", lKolom) & ") VALUES (" & sNilai & ")", lNilai.ToArray)
        Else
            Dim asSet As New List(Of String)
            For i As Integer = 0 To lKolom.Count - 1
                asSet.Add(lKolom(i) & "=@p" & (i + 1))
            Next
            ExecuteSQLParam("UPDATE " & sTable & " SET " & String.Join(",", asSet) & " WHERE " & sKunci & "=@p0", lNilai.ToArray)
        End If
        Return bBaru
    End Function
End Class
