' Manages this form's lifetime. The constructor builds the designer-defined controls. Dispose
' releases the designer's component container before handing off to the base form's cleanup.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid.Columns


Partial Public Class frmRefundPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bDariForm As Boolean = False
    ''' <summary>
    ''' Each flag starts False and iLastRow starts at 0 whenever a form instance is created.
    ''' </summary>
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
    Dim bEdit As Boolean = False
    Dim bPromptGrid As Boolean = False
    Dim bEscGrid As Boolean = False
    Dim bPrint As Boolean = False
    Dim iLastRow As Long = 0

    ''' <summary>
    ''' InitializeComponent creates the designer's controls and the components container; without it
    ''' the form has neither.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose (disposing True). A form with no
        ' designer components skips this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base XtraForm cleanup runs whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
