' Holds this form's state flags and lifetime code: the constructor builds the designer-declared
' controls, and Dispose releases the designer's component container before the base form cleans
' up.
Imports DevExpress.XtraReports
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views


Partial Public Class frmGantiRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private bJatuhTempo As Boolean = False
    Private bJatuhTempo2 As Boolean = False
    Private bDariForm As Boolean = False
    Private bDariFormKey As Boolean = False
    Private bDariNavigasi As Boolean = False
    ''' <summary>
    ''' New Boolean(1) sets an upper bound of 1, so this array holds two flags, indexes 0 and 1.
    ''' </summary>
    Private bTAB() As Boolean = New Boolean(1) {}
    Private bEdit As Boolean = False
    Private bPromptGrid As Boolean = False
    Private bEscGrid As Boolean = False
    Private bPrint As Boolean = False
    Private bStruct As Boolean = False
    Private iLastRow As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose, and only if it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every call, whatever the disposing flag.
        MyBase.Dispose(disposing)
    End Sub

End Class
