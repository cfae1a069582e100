''' <summary>
''' The type of frmParameterSystem's field Evaluator1, which the first commit names but does not
''' hold; nothing calls a member of it or handles an event of it.
''' </summary>
Friend Class Evaluator
End Class
