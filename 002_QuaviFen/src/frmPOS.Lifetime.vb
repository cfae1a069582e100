' Builds the form's controls when it is constructed and releases its designer components when it
' is disposed.
Partial Public Class frmPOS
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim oldPK As String = ""
    Dim bDelViaAscii As Boolean = False
    Dim bBarcode As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on explicit disposal, never on the finalizer path, and only
        ' when a container exists.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
