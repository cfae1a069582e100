''' <summary>
''' One-dimensional arrays written out as a list of values, for the header, order, width and
''' visibility arguments of ShowPrompt.
''' </summary>
Module functions
    Public Function str2str1d(ParamArray sValues As String()) As String()
        Return sValues
    End Function

    Public Function int2int1d(ParamArray iValues As Integer()) As Integer()
        Return iValues
    End Function

    Public Function bool2bool1d(ParamArray bValues As Boolean()) As Boolean()
        Return bValues
    End Function
End Module
