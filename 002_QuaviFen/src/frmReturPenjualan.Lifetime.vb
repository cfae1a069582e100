' Declares this form's flags and last-row counter, builds its controls in the constructor, and
' frees the designer component container on dispose.
Imports BELREVEX.Modules
Imports BELREVEX.Objects
Imports System.Math
Partial Public Class frmReturPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' The bound 1 is the upper index in VB, so this array holds two elements, indexes 0 and 1.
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
        ' Components are disposed only on an explicit Dispose call and only if the container
        ' exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form still releases its own resources on either path.
        MyBase.Dispose(disposing)
    End Sub
End Class
