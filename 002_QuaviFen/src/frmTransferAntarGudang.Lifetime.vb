' Builds and tears down the transfer form: the constructor runs the designer's
' InitializeComponent, and Dispose frees the designer's component container before the base form
' cleans up. The flags and counters declared here are shared by every part of this partial class.
Imports System
Imports BELREVEX.Sql.ActiveQuery
Imports BELREVEX.DBApp
Imports BELREVEX.Output.Crystal
Imports BELREVEX.COMMONS
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Printing

Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' In VB the bound is the upper index, so this array holds two flags, at indices 0 and 1.
    ''' </summary>
    Dim bTAB(1) As Boolean
    Dim bEdit As Boolean = False
    Dim bPromptGrid As Boolean = False

    Dim bPrint As Boolean = False
    Dim iLastRow As Int64 = 0

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before any other code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, and only when the designer
        ' created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base cleanup runs on both paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
