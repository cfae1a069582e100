<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose the designer container only on the explicit Dispose path, because during
        ' finalization other managed objects may already be collected. The components field stays
        ' Nothing when the designer created nothing that needs it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base is always called, even when disposing is False, so the form releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This is per-instance state, so each new form starts with these values.
    ''' </summary>
    Dim sTempTable As String = ""
    Dim bValid As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first. Until it does, every control field is Nothing and no
    ''' event handler is attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
