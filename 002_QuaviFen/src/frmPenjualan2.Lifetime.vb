Imports DevExpress.XtraReports.UI

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    ''' <summary>
    ''' VB array bounds give the upper index, so this holds two flags, indices 0 and 1.
    ''' </summary>
    Dim bTAB(1) As Boolean
    Dim bEdit As Boolean = False

    Dim iLastRow As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, because during finalization
        ' they may already be collected.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
