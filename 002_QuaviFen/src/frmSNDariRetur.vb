''' <summary>
''' Declares a public class that adds no members, fields or behaviour here.
''' </summary>
Public Class frmSNDariRetur

End Class
