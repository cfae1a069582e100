Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Partial Public Class frmAdjustmentStock
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    ''' <summary>
    ''' The bound is the upper index, so this holds two flags, 0 and 1.
    ''' </summary>
    Dim bTAB(1) As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit Dispose, and only if the designer
        ' created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
