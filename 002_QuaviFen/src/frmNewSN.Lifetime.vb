' Declares a DevExpress XtraForm whose constructor calls InitializeComponent, whose Dispose
' releases its component container before the base disposal, and whose fields hold string, boolean
' and numeric state.
Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Public sRecnuMBARANG As String = ""
    Dim bAdaSN As Boolean = False
    Dim bAdaJualSN As Boolean = False
    Dim dHargaLama As Double = 0
    Dim bReturJualblmAda As Boolean = False

    Private SQL_F4 As String = ""
    Dim bValidTransaction As Boolean = True
    Dim bOtorisasiF4 As Boolean = False
    Dim bStopDeleteAll As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is left Nothing when it was never created, and it is released only on an
        ' explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
