''' <summary>
''' The start window of the second splash (frmSplash2): its panels for the login, the licence and
''' the database connection, which frmChangeServer fills and switches. Their behaviour comes in a
''' later issue.
''' </summary>
Public Class frmLogin2
End Class
