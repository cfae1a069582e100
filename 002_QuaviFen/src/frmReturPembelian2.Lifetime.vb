' Holds part of the form's lifecycle: its state flags, a constructor that builds the designer
' controls, and disposal of the designer's component container.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmReturPembelian2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False

    ''' <summary>
    ''' In Visual Basic the bound 1 gives two elements, indexes 0 and 1.
    ''' </summary>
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
        ' AndAlso skips the container when disposing is False or no components exist.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every call, whether or not the container was.
        MyBase.Dispose(disposing)
    End Sub

End Class
