' Keeps this DevExpress form's boolean flags and last-row counter, builds its controls in the
' constructor, and on disposal releases the designer's component container before passing disposal
' on to the base form.
Partial Public Class frmPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bClosePopup As Boolean = False

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
    Dim bTAB(1) As Boolean
    Dim bEdit As Boolean = False
    Dim bPromptGrid As Boolean = False
    Dim bEscGrid As Boolean = False
    Dim bPrint As Boolean = False
    Dim iLastRow As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization, and
        ' only if the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
