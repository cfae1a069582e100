<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLapRekapTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field above stays Nothing until InitializeComponent creates it. Any code added
    ''' to New must come after this call, or touching a control throws a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is only created when the form holds container-tracked components, so it can
        ' be Nothing and must be checked before use. Managed components are released only when
        ' disposing is True. On the finalizer path they may already have been finalized and must
        ' not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This call runs on both paths, whatever the value of disposing, so the base XtraForm
        ' always releases its own resources. Keep it last so the components are disposed before
        ' the form tears itself down.
        MyBase.Dispose(disposing)
    End Sub
End Class
