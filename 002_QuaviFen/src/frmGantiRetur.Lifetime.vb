' Holds the form's state flags and its lifetime: the constructor runs InitializeComponent, and
' Dispose releases the components container before the base form's own cleanup.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Data.Odbc
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

    Dim bJatuhTempo As Boolean = False
    Dim bJatuhTempo2 As Boolean = False
    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' In Visual Basic the bound is the upper index, so this array has two flags, indices 0 and 1.
    ''' </summary>
    Dim bTAB(1) As Boolean
    Dim bEdit As Boolean = False
    Dim bPromptGrid As Boolean = False
    Dim bEscGrid As Boolean = False
    Dim bPrint As Boolean = False
    Dim bStruct As Boolean = False

    Dim iLastRow As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from the finalizer, and only when
        ' the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base disposal runs in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
