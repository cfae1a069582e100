' Holds the form's per-instance state fields, builds its designer controls on construction, and
' releases designer components when the form is disposed.
Imports System.ComponentModel
Imports BELREVEX
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient

Partial Public Class frmPOS2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

#Region "Declaration"
    ''' <summary>
    ''' Each new form instance starts these flags and values cleared: empty text, False, and zero.
    ''' </summary>
    Dim sBarcodeSN As String = ""
    Dim bEdit As Boolean = False
    Dim bPromptGrid As Boolean = False
    Dim bEscGrid As Boolean = False
    Dim bPrint As Boolean = False
    Dim iLastRow As Int64 = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, and only if the designer
        ' created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs in every case, including finalizer calls.
        MyBase.Dispose(disposing)
    End Sub

End Class
