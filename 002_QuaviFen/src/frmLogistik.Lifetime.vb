Partial Public Class frmLogistik
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bEdit As Boolean = False
    Dim iLastRow As Long = 0
    Dim bPrint As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, never when disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases, after the components.
        MyBase.Dispose(disposing)
    End Sub
End Class
