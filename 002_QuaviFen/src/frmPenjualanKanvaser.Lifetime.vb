Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bJatuhTempo, bJatuhTempo2, _
        bDariForm, bDariFormKey, bDariNavigasi As Boolean
    ''' <summary>
    ''' The bound is the upper index, so this holds two flags: 0 and 1.
    ''' </summary>
    Dim bTAB(1) As Boolean
    Dim iLastRow As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose, never from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
