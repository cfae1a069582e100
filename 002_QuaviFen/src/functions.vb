''' <summary>
''' Array builders for the prompt arguments: each turns its arguments into a one-dimensional array
''' of the same type, in the order given, e.g. str2str1d("Nama", "Kode") gives {"Nama", "Kode"}.
''' </summary>
Module functions
    Public Function str2str1d(ByVal ParamArray sValues() As String) As String()
        Return sValues
    End Function

    Public Function int2int1d(ByVal ParamArray iValues() As Integer) As Integer()
        Return iValues
    End Function

    Public Function bool2bool1d(ByVal ParamArray bValues() As Boolean) As Boolean()
        Return bValues
    End Function
End Module
